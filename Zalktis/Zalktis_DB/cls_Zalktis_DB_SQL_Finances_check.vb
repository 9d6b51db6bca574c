' Shared lookups check whether accounts, projects, clients and goods already exist in the
' database, and whether a date falls before the locked balance date. Each lookup trims its input,
' returns early on an empty value, runs one query through a new OleDbCommand on the shared
' connection DBcnn, and reads either a COUNT or the first matching ID. Boolean checks answer False
' and ID lookups answer -1 when the input is empty, nothing matches or an error occurs. Errors go
' to ErrorSystem.Kluda with the VB line label from Erl, or to Logs on the FileDbPaz channel.
Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_Ex

Namespace Zalktis_DB
''' <summary>
''' Holds only Shared functions, so callers use them without creating an instance.
''' </summary>
Class DatuPārbaude
    ''' <summary>
    ''' Pārbaude vai konts bijis saglabāts vispār.
    ''' </summary>
    ''' <param name="kont">Konta nr zem kāda saglabāts</param>
    ''' <returns>True, ja konts ir saglabāts</returns>
    Friend Shared Function KontsEksiste(kont As String) As Boolean
10:     On Error GoTo ErrorHandler
100:    KontsEksiste = False
110:    kont = Trim(kont)
120:    If kont = "" Then Exit Function
130:    Using komanda As New OleDbCommand("", DBcnn)
140:        komanda.CommandText = "SELECT COUNT(*) FROM Account WHERE Sinan = 1 AND Konts = ?"
            ' OleDb binds parameters by position, so this value fills the single ? placeholder and
            ' the "@Konts" name is not used for matching. Only rows with Sinan = 1 are counted.
            komanda.Parameters.AddWithValue("@Konts", kont)
150:        If CInt(komanda.ExecuteScalar) > 0 Then
160:            KontsEksiste = True
170:        End If
180:    End Using
6000:   Exit Function
' After logging, the function returns the value it already holds, which is False unless the count
' succeeded.
ErrorHandler:
6040:   ErrorSystem.Kluda("cls_Zalktis_DB", "KontsEksiste - " & kont, CStr(Erl()), Err.Number, Err.Source, Err.Description)
6050:   Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the ProjektsID of the first row whose Kods equals the trimmed code, or -1. The code
    ''' is placed in the SQL text through Dažādi.sql_txt rather than as a parameter. Nothing as
    ''' input throws at Trim after -1 is set, so the catch still yields -1.
    ''' </summary>
    Friend Shared Function ProjektsKodsEksiste(ProjektsKods As String) As Integer
        Try
100:        ProjektsKodsEksiste = -1
110:        Dim kods As String = ProjektsKods.Trim
120:        If kods = "" Then Exit Function
130:        Using Komanda As New OleDbCommand("", DBcnn)
131:            '131.a
140:            Komanda.CommandText = $"SELECT ProjektsID FROM Projekts WHERE Kods = '{Dažādi.sql_txt(kods)}'"
150:            Dim reader As OleDbDataReader = Komanda.ExecuteReader
160:            If reader.Read Then
170:                ProjektsKodsEksiste = reader("ProjektsID")
                Else
                    ProjektsKodsEksiste = -1
180:            End If
190:            reader.Close()
200:        End Using
        Catch ex As Exception
            ' Execution then falls through to Exit Function, so the result stays -1 unless an ID
            ' was already read.
            Logs.WriterExceptionLogRecord(ex, $"ProjektsKodsEksiste {ProjektsKods}", Logs.Channels.FileDbPaz)
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Accepts only codes of two or more characters that are all digits 0–9 and start with 1–9. For
    ''' example, "1234" passes, "0123" fails the first-character check, "5" fails the length check
    ''' and "12a" fails in the loop. Because VB treats Nothing as equal to "", a null code returns
    ''' False at the first test.
    ''' </summary>
    Friend Shared Function NewAccountQualityControl(AccountCode As String) As Boolean
10:     On Error GoTo ErrorHandler
150:    Dim acceptedchar As String = "0123456789"
160:    Dim acceptedalphachar As String = "123456789"
1120:   If AccountCode = "" Then Return False
1130:   '=================================
1140:   If String.IsNullOrEmpty(AccountCode) Then Return False
1150:   If String.IsNullOrWhiteSpace(AccountCode) Then Return False
        '----------------------------------------------
        '-   Jāsākas ar ciparu NE 0
        '----------------------------------------------
1159:   If AccountCode.Length <= 1 Then Return False
1160:   If Not acceptedalphachar.Contains(AccountCode.Substring(0, 1)) Then Return False
        '----------------------------------------------
        '-   Jāsastāv no cipariem
        '----------------------------------------------
1170:   For cicls As Integer = 0 To AccountCode.Length - 1
1180:       If Not acceptedchar.Contains(AccountCode.Substring(cicls, 1)) Then Return False
1190:   Next
        '----------------------------------------------
        '-   Atgriež rezultātu
        '----------------------------------------------
2000:   Return True
        '----------------------------------------------
ErrorHandler:
6040:   ErrorSystem.Kluda("cls_Zalktis_DB", $"NewAccountQualityControl - {AccountCode}", Erl, Err.Number, Err.Source, Err.Description)
6050:   Err.Clear()
    End Function
    ''' <summary>
    ''' Finds a PersonalID by NMRNR in up to three tries: the exact trimmed value, then without
    ''' hyphens, then with a hyphen inserted after the sixth character. Each later try runs only
    ''' while the result is still -1. For example, "12345612345" skips the second try because it has
    ''' no hyphen, and the third try searches for "123456-12345".
    ''' </summary>
    Friend Shared Function KlientsNMREksiste(NMR As String) As Integer
10:     On Error GoTo ErrorHandler
100:    KlientsNMREksiste = -1
110:    NMR = NMR.Trim
120:    If NMR = "" Then Exit Function

        ' Only the AccessDB mode runs a query. The other modes show a message box and return -1.
        If Sistēmdati.DBrežīms = ZalktisDBType.AccessDB Then
130:        Using Komanda As New OleDbCommand("", DBcnn)
131:
140:            Komanda.CommandText = "SELECT PersonalID FROM Personal WHERE NMRNR = ?"
                ' The later tries reuse this positional parameter and change only its Value.
                Komanda.Parameters.AddWithValue("@NMRNR", NMR)
150:            Dim reader As OleDbDataReader = Komanda.ExecuteReader
160:            If reader.Read Then
                    ' Only the first returned row is used.
                    KlientsNMREksiste = reader("PersonalID")
                End If
            '-   bez defisa vai ar defisu
172:            reader.Close()
173:            If KlientsNMREksiste = -1 And NMR.Contains("-") Then
174:                Komanda.CommandText = "SELECT PersonalID FROM Personal WHERE NMRNR = ?"
                    ' For example, "123456-12345" is retried here as "12345612345".
                    Komanda.Parameters("@NMRNR").Value = NMR.Replace("-", "")
175:                reader = Komanda.ExecuteReader
176:                If reader.Read Then KlientsNMREksiste = reader("PersonalID")
177:            End If
178:            reader.Close()
179:            If KlientsNMREksiste = -1 And NMR.Length >= 6 Then
180:                Komanda.CommandText = "SELECT PersonalID FROM Personal WHERE NMRNR = ?"
                    ' Retries with a hyphen after the sixth character.
                    Komanda.Parameters("@NMRNR").Value = NMR.Insert(6, "-")
181:                reader = Komanda.ExecuteReader
182:                If reader.Read Then KlientsNMREksiste = reader("PersonalID")
183:            End If
184:            reader.Close()
200:        End Using
210:    ElseIf Sistēmdati.DBrežīms = ZalktisDBType.VistaDB Then
220:        MessageBox.Show("??")
300:    ElseIf Sistēmdati.DBrežīms = ZalktisDBType.AzureDB Then
310:        MessageBox.Show("??")
400:    Else
410:        MessageBox.Show("DBrežīms nav pareizs")
500:    End If
6000:   Exit Function
' Returns the value already held, -1 unless a row was found before the error.
ErrorHandler:
6040:   ErrorSystem.Kluda("cls_Zalktis_DB", "KlientsNMREksiste", Erl, Err.Number, Err.Source, Err.Description)
6050:   Err.Clear()
    End Function
    ''' <summary>
    ''' Exact match on PvnNr only. Unlike KlientsNMREksiste, it tries no hyphen variants.
    ''' </summary>
    Friend Shared Function KlientsPVNnrEksiste(PVNnr As String) As Integer
10:     On Error GoTo ErrorHandler
100:    KlientsPVNnrEksiste = -1
110:    PVNnr = Trim(PVNnr)
120:    If PVNnr = "" Then Exit Function
130:    Using Komanda As New OleDbCommand("", DBcnn)
131:        '131.a
140:        Komanda.CommandText = "SELECT PersonalID FROM Personal WHERE PvnNr = ?"
            ' A positional parameter, so the name is not used for matching.
            Komanda.Parameters.AddWithValue("@PvnNr", PVNnr)
150:        Dim reader As OleDbDataReader = Komanda.ExecuteReader
160:        If reader.Read Then
170:            KlientsPVNnrEksiste = reader("PersonalID")
180:        End If
190:        reader.Close()
200:    End Using
6000:   Exit Function
ErrorHandler:
6040:   ErrorSystem.Kluda("cls_Zalktis_DB", "KlientsPVNnrEksiste", Erl, Err.Number, Err.Source, Err.Description)
6050:   Err.Clear()
    End Function
    ''' <summary>
    ''' Matches Name alone, or Name and Vards when Vards is given. Each value passes through
    ''' Dažādi.sql_txt, and then its single quotes are doubled before it is placed in the SQL text.
    ''' </summary>
    Friend Shared Function KlientsNosaukumsEksiste(Nosaukums As String, Optional Vards As String = "") As Integer
10:     On Error GoTo ErrorHandler
        Dim meklēšanasteikums As String = ""
100:    KlientsNosaukumsEksiste = -1
110:    Nosaukums = Trim(Nosaukums)
120:    If Nosaukums = "" Then Exit Function
130:    Using Komanda As New OleDbCommand("", DBcnn)
131:        '131.a
135:        If Vards = "" Then
140:            meklēšanasteikums = $"SELECT PersonalID FROM Personal WHERE Name = '{Dažādi.sql_txt(Nosaukums).Replace("'", "''")}'"
141:        Else
142:            meklēšanasteikums = $"SELECT PersonalID FROM Personal WHERE Name = '{Dažādi.sql_txt(Nosaukums).Replace("'", "''")}'  AND Vards = '{Dažādi.sql_txt(Vards).Replace("'", "''")}'"
143:        End If
149:        Komanda.CommandText = meklēšanasteikums
150:        Dim reader As OleDbDataReader = Komanda.ExecuteReader
160:        If reader.Read Then
170:            KlientsNosaukumsEksiste = reader("PersonalID")
180:        End If
190:        reader.Close()
200:    End Using
6000:   Exit Function
' Unlike most handlers here, this one explicitly returns -1 after logging.
ErrorHandler:
6040:   ErrorSystem.Kluda("cls_Zalktis_DB", $"KlientsNosaukumsEksiste; Nosaukums={Nosaukums}", Erl, Err.Number, Err.Source, Err.Description)
6050:   Err.Clear()
        Return -1
    End Function
    ''' <summary>
    ''' Paliek tikai privatpersonām.
    ''' Uzmanību Vārds Uzvārds secībā.
    ''' </summary>
    ''' <param name="VardsUzvards">Vārds Uzvārds, zem kāda saglabāts</param>
    Friend Shared Function PrivateKlientsNosaukumsEksiste(VardsUzvards As String) As Integer
        ' Expects the first name first and the surname second. For "first last", the query matches
        ' Vards = 'first' and Name = 'last'. A single word makes index 1 out of range, which the
        ' catch turns into -1. Words after the second are ignored.
        Try
            ' Dažādi.sql_txt is applied before trimming and splitting.
            VardsUzvards = Dažādi.sql_txt(VardsUzvards).Trim
            If VardsUzvards = "" Then Return -1
            ' Splits on every single space, so two spaces in a row produce an empty token.
            Dim iezīmesVards() As String = VardsUzvards.Split(CType(" ", Char))
            Using Komanda As New OleDbCommand("", DBcnn)
                Komanda.CommandText = $"SELECT PersonalID  FROM Personal  WHERE Name = '{iezīmesVards(1).Replace("'", "''")}'  AND Vards = '{iezīmesVards(0).Replace("'", "''")}'"
                Dim reader As OleDbDataReader = Komanda.ExecuteReader
                If reader.Read Then
                    PrivateKlientsNosaukumsEksiste = reader("PersonalID")
                Else
                    PrivateKlientsNosaukumsEksiste = -1
                End If
                reader.Close()
            End Using
            Exit Function
        Catch ex As Exception
            ' Logs the processed name rather than the raw argument.
            Logs.WriterExceptionLogRecord(ex, $"VardsUzvards = {VardsUzvards}", Logs.Channels.FileDbPaz)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Counts goods with this PreceID whose PakPreGru is 2 or 3. The ID is placed in the SQL text
    ''' with its quotes doubled, and the command is disposed explicitly rather than through Using.
    ''' </summary>
    Friend Shared Function PreceIDEksiste(PreceID As String) As Boolean
10:     On Error GoTo ErrorHandler
100:    PreceIDEksiste = False
110:    PreceID = Trim(PreceID)
120:    If PreceID = "" Then Exit Function
130:    Dim komanda As New OleDbCommand("", DBcnn)
140:    komanda.CommandText = $"Select COUNT(*) FROM Prece WHERE PreceID = '{PreceID.Replace("'", "''")}' AND (PakPreGru = 2 OR PakPreGru = 3)"
150:    If CInt(komanda.ExecuteScalar) > 0 Then
160:        PreceIDEksiste = True
170:    End If
180:    komanda.Dispose()
6000:   Exit Function
ErrorHandler:
6040:   ErrorSystem.Kluda("cls_Zalktis_DB", "PreceIDEksiste", Erl, Err.Number, Err.Source, Err.Description)
6050:   Err.Clear()
    End Function
    ''' <summary>
    ''' Same PakPreGru 2 or 3 filter as PreceIDEksiste, but it matches Svitrkods through a
    ''' positional parameter.
    ''' </summary>
    Friend Shared Function PreceEANEksiste(EAN As String) As Boolean
10:     On Error GoTo ErrorHandler
100:    PreceEANEksiste = False
110:    EAN = Trim(EAN)
120:    If EAN = "" Then Exit Function
130:    Using Komanda As New OleDbCommand("", DBcnn)
140:        Komanda.CommandText = "SELECT COUNT(*) FROM Prece WHERE Svitrkods = ? AND (PakPreGru = 2 OR PakPreGru = 3)"
            Komanda.Parameters.AddWithValue("@Svitrkods", EAN)
150:        If CInt(Komanda.ExecuteScalar) > 0 Then
160:            PreceEANEksiste = True
170:        End If
180:    End Using
6000:   Exit Function
ErrorHandler:
6040:   ErrorSystem.Kluda("cls_Zalktis_DB", "PreceEANEksiste", Erl, Err.Number, Err.Source, Err.Description)
6050:   Err.Clear()
    End Function
    ''' <summary>
    ''' Compares the stored "Beigbilance" key with the date formatted as yyyy/MM/dd, as strings.
    ''' Year-month-day order with fixed widths makes string order match date order. The escaped
    ''' slash stays literal whatever the culture's date separator is. Only dates strictly before the
    ''' stored value count as blocked; an equal date does not.
    ''' </summary>
    Friend Shared Function IrBloketsDatums(Datums As Date) As Boolean
10:     On Error GoTo ErrorHandler
        '-      Vai datums ir blokets
        '-   Datuma formāts  yyyy/MM/dd
30:
40:     IrBloketsDatums = False
50:     Dim BlokētsDatums As String = DatuIegūšana.GetAtslega("Beigbilance")
60:     If BlokētsDatums > Datums.ToString("yyyy\/MM\/dd") Then IrBloketsDatums = True

1120:   Exit Function
' On any error, logs the date and returns False, so the date is treated as not blocked.
ErrorHandler:
2990:   ErrorSystem.Kluda("cls_Zalktis_DB", "IrBloketsDatums; Datums:" & CStr(Datums), Erl, Err.Number, Err.Source, Err.Description)
3000:   Err.Clear()
    End Function
End Class
End Namespace
