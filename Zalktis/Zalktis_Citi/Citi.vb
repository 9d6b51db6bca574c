' Shared helpers for a Windows Forms accounting program: opening a posting in the form that
' matches its type, spelling amounts in Latvian or English words, rounding and parsing decimals,
' escaping text for XML and SQL strings, and checking a personal code, an e-mail address or an XML
' document against an XSD schema. Further helpers cover file, folder and ZIP handling, combo box
' selection and autocomplete, and exporting a query result or an iGrid to an .xlsx file. Most
' methods use On Error GoTo with numeric labels. Their handlers log through ErrorSystem.Kluda,
' passing Erl, and return the default value of the result type (False, 0, Nothing). The only state
' shared between calls is the schema-validation message field, which ValidateXMLfromXSDschema
' clears and ValidationEventHandler fills.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Xml
Imports TenTec.Windows.iGridLib
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex


Namespace Zalktis_Citi
''' <summary>
''' Almost every member is Shared and is called without an instance. GetFailucelsbezfailanosaukuma
''' is the only instance method, and it is the reason the empty constructor is used.
''' </summary>
Friend Class Dažādi
#Region "Globālie mainīgie"
    ''' <summary>
    ''' Collects the schema-validation messages for the current ValidateXMLfromXSDschema call. That
    ''' function resets it to "" before validating and treats any text left in it as failure.
    ''' Because it is Shared, only one validation should run at a time.
    ''' </summary>
    Private Shared ValidatexmlfromxsdschemaText As String
#End Region

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Pārbauda vai nav programmas demo versija pēc versijas 2 skaitļa(Build)
    ''' Ja pāra skaitlis tad pilna versija; Ja nepāra tad Demo(demonstēšanas) versija
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function IsDemoVersion() As Boolean
        ' Uses the build number's parity: Int(n / 2) equals n / 2 only for even n. Build 7 gives
        ' Int(3.5) = 3, which is not 3.5, so the result is True. Build 8 gives 4 = 4, so the
        ' result is False. ZalktisVersija applies the same test.
        If (Int(My.Application.Info.Version.Build / 2) = My.Application.Info.Version.Build / 2) = False Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Pārbauda vai ir attālināts fails
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function RemoteFileExists(ByVal url As String) As Boolean
        Dim Atbilde As Boolean = False
        ' The URL counts as existing when OpenRead returns a stream. Any exception, such as a 404,
        ' a DNS failure or a malformed URL, is swallowed and reported as False. The opened stream
        ' is disposed straight away, so nothing beyond the response start is read.
        Using client = New WebClient()

            Try
                Using _
                    stream =
                        client.OpenRead(url)

                    If stream IsNot Nothing Then
                        Atbilde = True
                    Else
                        Atbilde = False
                    End If
                End Using

            Catch

                Atbilde = False

            End Try
        End Using
        Return Atbilde
    End Function

    ''' <summary>
    ''' Atver grāmatojumu uz tā identifikatora IDE
    ''' </summary>
    ''' <param name="IDE">grāmatojuam</param>
    ''' <param name="labosanai"> Parametrs norāda vai tiek grāmatojuma labojumi veikti vai tikai apskatīts grāmatojums. 
    ''' False- apskata grāmatojumu, nav labošana; True- labo grāmatojumu</param>
    ''' <remarks>Atver grāmatojumu</remarks>
    Friend Shared Sub AtvertGramatojumu(IDE As Integer, labosanai As Boolean)
10:
30:
        ' Reads the Hrono row for the given HronoID, then dispatches on its "tips" column. Each
        ' type opens its own MDI form through ParaditF, loads the posting with uzstādījumi(IDE)
        ' and, in edit mode, also calls the form's Uzstādītlabojumu. Any runtime error jumps to
        ' Err_, which closes the reader and logs the last numeric label passed.
        On Error GoTo Err_
        Dim Rez As OleDb.OleDbDataReader = Nothing
50:
        Using cmd As New OleDb.OleDbCommand("", DBcnn)
60:
70:
            ' IDE is an Integer, so the concatenated text is always a plain number.
            cmd.CommandText = "SELECT * FROM Hrono WHERE HronoID = " & IDE

80:
            Rez = cmd.ExecuteReader

90:
            ' An unknown ID is reported to the user as a non-critical error, and nothing is
            ' opened.
            If Rez.HasRows = False Then
100:
                MessageBox.Show("Nepareizs HronoID grāmatojumu atvēršana. " & _
                    "Nekritiska programmas kļūda", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
109:
                Rez.Close()
110:
                cmd.Dispose()
130:
                Exit Sub
            End If
141:
            Rez.Read()
150:
            ' Only edit mode checks the posting date against the blocked period. Viewing a posting
            ' in a blocked period is still allowed.
            If labosanai Then
151:
                If DatuPārbaude.IrBloketsDatums(CDate(Rez("Datums"))) = True Then
153:
                    MessageBox.Show("Nav iespējams atvērt šo grāmatojumu ar unikālo kārtas numuru: " & IDE & "." & vbNewLine &
                         "Šis grāmatojums ir noblokētā laika periodā." & vbNewLine &
                         "Parametru izmainīšanai skatieties Administratora rīkos !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)

154:
                    Rez.Close()
155:
                    cmd.Dispose()
156:
                    Exit Sub
                End If
159:
            End If
170:
            ' The form must be shown and attached to the MDI parent by ParaditF before uzstādījumi
            ' loads data into it. The edit set-up call comes last because it works on the already
            ' loaded posting.
            Select Case CInt(Rez("tips"))

                ' Type 99 postings open in the currency-rate form for viewing only. In edit mode
                ' the user is merely told that such a posting can be replaced by a new one, and no
                ' edit set-up is called.
                Case 99 ' Valūtas pārreyinājums 
171:
                    Call ParaditF(My.Forms.frmvalkurss)
172:
                    ' DoEvents lets the newly shown form finish painting and layout before its
                    ' data is loaded. Only some branches do this.
                    Application.DoEvents()
180:
                    Call My.Forms.frmvalkurss.uzstadijumi(IDE)
200:
                    If labosanai Then
201:
                        MessageBox.Show("Valūtas starpības grāmatojumu var pārrakstīt ar jaunu grāmatojumu.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
210:
                    End If
220:

                ' Type 100 opening-balance postings are not opened here at all; the message points
                ' to the administrator tools.
                Case 100 ' Atlikuma grāmatojumi
230:
                    MessageBox.Show("Šo kontu atlikuma grāmatojumu var atvērt tikai ar atlikuma grāmatojumu caur attiecīgiem administratora rīkiem !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
240:

                ' Types 6 and 7 are treated as invalid data and only produce an error message.
                Case 6, 7 ' Dep.grāmatojumi netiek pievienoti metodē
250:
260:
275:
                    MessageBox.Show("Gramatojumi ar nederigiem tipiem 6 vai 7 netiek atvērti Datubāzei ir problēma !", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
280:

                Case 0
290:
                    Call ParaditF(My.Forms.frmgrama)
300:
                    Application.DoEvents()
320:
                    Call My.Forms.frmgrama.uzstādījumi(IDE)
330:
                    If labosanai Then
340:
                        Call My.Forms.frmgrama.Uzstādītlabojumu(IDE)
350:
                    End If
351:

                Case 2, 3, 4, 5
352:
                    Call ParaditF(My.Forms.frmkasesord)
353:
                    Application.DoEvents()
354:
                    Call My.Forms.frmkasesord.uzstādījumi(IDE)
356:
                    If labosanai Then
357:
                        Call My.Forms.frmkasesord.uzstādītlabojumu(IDE)
358:
                    End If
360:
                Case 1
370:
                    Call ParaditF(My.Forms.frmmu)
380:
                    Application.DoEvents()
390:
                    Call My.Forms.frmmu.uzstādījumi(IDE)
400:
                    If labosanai Then
410:
                        Call My.Forms.frmmu.uzstādītlabojumu(IDE)
420:
                    End If
440:

                Case 8, 9
450:
                    Call ParaditF(My.Forms.Frmrekins)
470:
                    Call My.Forms.Frmrekins.Uzstādījumi(IDE)
480:
                    If labosanai Then
490:
                        Call My.Forms.Frmrekins.Uzstādītlabojumu(IDE)
500:
                    End If
600:

                Case 10
610:
                    Call ParaditF(My.Forms.frmpz15)
630:
                    Call My.Forms.frmpz15.Uzstādījumi(IDE)
640:
                    If labosanai Then
650:
                        Call My.Forms.frmpz15.Uzstādītlabojumu(IDE)
660:
                    End If
661:
                Case 11
662:
                    Call ParaditF(My.Forms.frmpz14)
664:
                    Call My.Forms.frmpz14.uzstādījumi(IDE)
665:
                    If labosanai Then
666:
                        Call My.Forms.frmpz14.uzstādītlabojumu(IDE)
667:
                    End If
668:
                Case 12
669:
                    Call ParaditF(My.Forms.frmpz13)
671:
                    Call My.Forms.frmpz13.uzstādījumi(IDE)
672:
                    If labosanai Then
673:
                        Call My.Forms.frmpz13.uzstādītlabojumu(IDE)
674:
                    End If
675:
                Case 13
676:
                    Call ParaditF(My.Forms.Frmpz11)
678:
                    Call My.Forms.Frmpz11.Uzstādījumi(IDE)
679:
                    If labosanai Then
680:
                        Call My.Forms.Frmpz11.uzstādītlabojumu(IDE)
681:
                    End If
682:
                Case 14
683:
                    Call ParaditF(My.Forms.frmpz12)
685:
                    Call My.Forms.frmpz12.uzstādījumi(IDE)
686:
                    If labosanai Then
687:
                        Call My.Forms.frmpz12.uzstādītlabojumu(IDE)
688:
                    End If
689:
                Case 15
690:
                    Call ParaditF(My.Forms.frmpz16)
692:
                    Call My.Forms.frmpz16.uzstādījumi(IDE)
693:
                    If labosanai Then
694:
                        Call My.Forms.frmpz16.Uzstādītlabojumu(IDE)
695:
                    End If
696:
                Case 16
697:
                    Call ParaditF(My.Forms.frmpz17)
699:
                    Call My.Forms.frmpz17.uzstādījumi(IDE)
700:
                    If labosanai Then
701:
                        Call My.Forms.frmpz17.uzstādītlabojumu(IDE)
702:
                    End If
703:
                Case 17
800:
                    Call ParaditF(My.Forms.frmunirekins)
801:
                    Call My.Forms.frmunirekins.uzstādījumi(IDE)
802:
                    If labosanai Then
803:
                        Call My.Forms.frmunirekins.uzstādītlabojumu(IDE)
804:
                    End If
805:
                Case 20
814:
                    Call ParaditF(My.Forms.frmkvits)
816:
                    Call My.Forms.frmkvits.uzstādījumi(IDE)
817:
                    If labosanai Then
818:
                        Call My.Forms.frmkvits.uzstādītlabojumu(IDE)
819:
                    End If
820:
                ' Any type not listed above, including unknown codes, only produces a warning that
                ' shows the raw tips value.
                Case Else
821:
                    MessageBox.Show("Kas tas par grāmatojuma tipu: " & CStr(Rez("tips")) & ". Tādu nezinu !", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
830:

            End Select
2940:
            ' The reader is closed explicitly, while the Using block disposes the command on exit.
            Rez.Close()
2950:
        End Using
2960:
        Exit Sub
Err_:
2980:
        ' The reader may still be Nothing if the error happened before ExecuteReader, hence the
        ' IsNot Nothing test.
        If Rez IsNot Nothing AndAlso Not Rez.IsClosed Then Rez.Close()
2990:
        ErrorSystem.Kluda("Zalktis_Citi", "AtvertGramatojumu", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)
3000:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Atgriež skaitļa veselo daļu vārdiem latviešu valodā
    ''' </summary>
    ''' <param name="cik">Skaitlis, kuru pārveido vārdos</param>
    ''' <remarks></remarks>
    Friend Shared Function CipariToTekstsLv(ByVal cik As Decimal) As String
10:
        ' Spells the whole part of the absolute value in Latvian words, dropping the sign and the
        ' fractions. It returns "Nulle" for 0 and falls back to Str(v) for values of 10^12 and
        ' above. On error it logs and returns Nothing.
        On Error GoTo Err_
100:
        ' Apraksts: Vārdu funkcīja reālskaitļu izteiksmei.
110:
        Dim bij2 As String
        Dim teksts(4) As String
120:
        Dim x As Integer
130:
        Dim v As Decimal
        ' Indices 0–20 and the round tens 30–90 are filled below. The other slots stay Nothing and
        ' are never indexed, because tens and units are looked up separately.
        Dim vardi(90) As String

200:
        ' Fix truncates toward zero and Abs removes the sign, so -12.99 is spelled as
        ' "Divpadsmit".
        v = Math.Abs(Fix(cik))
201:
        vardi(0) = ""
202:
        vardi(1) = "viens"
203:
        vardi(2) = "divi"
204:
        vardi(3) = "trīs"
205:
        vardi(4) = "četri"
206:
        vardi(5) = "pieci"
207:
        vardi(6) = "seši"
208:
        vardi(7) = "septiņi"
209:
        vardi(8) = "astoņi"
210:
        vardi(9) = "deviņi"
211:
        vardi(10) = "desmit"
212:
        vardi(11) = "vienpadsmit"
213:
        vardi(12) = "divpadsmit"
214:
        vardi(13) = "trīspadsmit"
215:
        vardi(14) = "četrpadsmit"
216:
        vardi(15) = "piecpadsmit"
217:
        vardi(16) = "sešpadsmit"
218:
        vardi(17) = "septiņpadsmit"
219:
        vardi(18) = "astoņpadsmit"
220:
        vardi(19) = "deviņpadsmit"
221:
        vardi(20) = "divdesmit"
222:
        vardi(30) = "trīsdesmit"
223:
        vardi(40) = "četrdesmit"
224:
        vardi(50) = "piecdesmit"
225:
        vardi(60) = "sešdesmit"
226:
        vardi(70) = "septiņdesmit"
227:
        vardi(80) = "astoņdesmit"
228:
        vardi(90) = "deviņdesmit"

300:
        If v < 0 Then Return Str(v)
310:
        ' Str on a value of this size returns the digits with a leading space for the sign instead
        ' of words.
        If Int(Val(CStr(v))) >= 1000000000000.0 Then Return Str(v)
330:
        If Int(Val(CStr(v))) = 0 Then
            Return "Nulle"
        End If
340:
        ' Pads to 12 digits so the four 3-digit groups are always billions, millions, thousands
        ' and units, in that order. For example, 1234 becomes "000000001234", and the groups are
        ' "000", "000", "001" and "234".
        teksts(0) = Format(v, "000000000000")
350:

360:
        For x = 1 To 4
370:
            teksts(x) = Mid(teksts(0), (x - 1) * 3 + 1, 3)
380:
        Next x
390:
        bij2 = ""
400:
        For x = 1 To 4
410:
            ' A group of "000" adds nothing, not even its scale word, so 1000000 is read as "Viens
            ' miljons".
            If Val(teksts(x)) = 0 Then
            Else
420:
430:
                ' Hundreds use the singular "simts" for 1 and the plural "simti" with the digit
                ' word for 2–9.
                If Val(Mid(teksts(x), 1, 1)) = 1 Then bij2 = bij2 & "viens simts "
440:
                If Val(Mid(teksts(x), 1, 1)) > 1 Then bij2 = bij2 & vardi(Val(Mid(teksts(x), 1, 1))) & " simti "
450:
460:
                ' A tens digit of 1 means 10–19, so the two last digits are looked up together.
                ' For "015" this gives vardi(15) = "piecpadsmit", and the units line below then
                ' skips the digit.
                If Val(Mid(teksts(x), 2, 1)) = 1 Then bij2 = bij2 & vardi(Val(Mid(teksts(x), 2, 2))) & " "
470:
                If Val(Mid(teksts(x), 2, 1)) > 1 Then bij2 = bij2 & vardi(Val(Mid(teksts(x), 2, 1)) * 10) & " "
480:
490:
                ' The units word is added only when the digit is non-zero and the teens branch did
                ' not already cover it.
                If Val(Mid(teksts(x), 3, 1)) <> 0 And Val(Mid(teksts(x), 2, 1)) <> 1 Then bij2 = bij2 & vardi(Val(Right(teksts(x), 1))) & " "
500:
                ' The scale word is singular when the group ends in 1 but not in 11, so "001"
                ' gives "tūkstotis" and "011" gives "tūkstoši". Choose has only three choices, so
                ' for the units group (x = 4) it returns Nothing. CStr then turns that into "",
                ' and no scale word is added.
                If Val(Mid(teksts(x), 3, 1)) = 1 And Val(Mid(teksts(x), 2, 2)) <> 11 Then bij2 = bij2 & CStr(Choose(x, "miljards ", "miljons ", "tūkstotis "))
510:
                If Val(Mid(teksts(x), 3, 1)) <> 1 Or Val(Mid(teksts(x), 2, 2)) = 11 Then bij2 = bij2 & CStr(Choose(x, "miljardi ", "miljoni ", "tūkstoši "))
            End If
        Next x

530:
        ' For 1234 the loop builds "viens tūkstotis divi simti trīsdesmit četri ". Trimming and
        ' capitalising the first letter gives "Viens tūkstotis divi simti trīsdesmit četri".
        bij2 = Trim(bij2)
540:
        bij2 = UCase(Left(bij2, 1)) & Mid(bij2, 2)

550:
        CipariToTekstsLv = bij2
9000:
        Exit Function
Err_:
9010:
        ErrorSystem.Kluda("Zalktis_Citi", "CipariToTekstsLv; cik: " & CStr(cik), _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)
9020:
        Err.Clear()
    End Function


    ''' <summary>
    ''' Spells a non-negative Integer in English by recursion on ranges. Every word carries a
    ''' trailing space, and 0 returns "" so that zero remainders add nothing. For example, 2345
    ''' gives NumberToTextEN(2) &amp; "Thousand " &amp; NumberToTextEN(345), which is "Two Thousand
    ''' Three Hundred Forty Five ", ending in a space. Negative input returns its digits unchanged.
    ''' </summary>
    Friend Shared Function NumberToTextEN(ByVal n As Integer) As String
10:
        On Error GoTo Err_

        If n < 0 Then

            Return n.ToString()

        End If

100:

        Select Case n

            Case 0
120:

                Return ""

            Case 1 To 19
140:
                Dim numbersUnderNinteen = {"One", "Two", "Three", "Four", "Five", _
                  "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", _
                  "Twelve", "Thirteen", "Fourteen", "Fifteen", _
                  "Sixteen", "Seventeen", "Eighteen", "Nineteen"}

150:
                ' The array is zero-based, so n = 1 maps to index 0.
                Return numbersUnderNinteen(n - 1) & " "

            Case 20 To 99
170:

                Dim numbersDiv10 = {"Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", _
                "Eighty", "Ninety"}

180:
                ' n \ 10 - 2 maps 20 to index 0 ("Twenty") and 90 to index 7. The remainder adds
                ' the unit word, or nothing for a round ten.
                Return numbersDiv10(n \ 10 - 2) & " " & NumberToTextEN(n Mod 10)

            Case 100 To 199
200:

                Return "One Hundred " & NumberToTextEN(n Mod 100)

            Case 200 To 999
220:

                Return NumberToTextEN(n \ 100) & "Hundred " & NumberToTextEN(n Mod 100)

            Case 1000 To 1999
240:

                Return "One Thousand " & NumberToTextEN(n Mod 1000)


            Case 2000 To 999999
260:

                Return NumberToTextEN(n \ 1000) & "Thousand " & NumberToTextEN(n Mod 1000)

            Case 1000000 To 1999999
280:

                Return "One Milion " & NumberToTextEN(n Mod 1000000)

            Case 2000000 To 999999999
300:

                Return NumberToTextEN(n \ 1000000) & "Milion " & NumberToTextEN(n Mod 1000000)

            Case 1000000000 To 1999999999
330:

                Return "One Bilion " & NumberToTextEN(n Mod 1000000000)

            Case Else
350:

                ' For the largest Integer values, n \ 1000000000 is 2, so the prefix is "Two ".
                Return NumberToTextEN(n \ 1000000000) & "Bilion " & NumberToTextEN(n Mod 1000000000)

        End Select

        Exit Function
Err_:
9010:
        ErrorSystem.Kluda("Zalktis_Citi", "NumberToTextEN; n: " & CStr(n), _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)
9020:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Pārbaude vai fails eksistē pēc definētā pilnā nosaukuma + ceļa
    ''' </summary>
    ''' <param name="strFileName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ExistFile(ByVal strFileName As String) As Boolean
        ' Wraps File.Exists. If an error occurs, the handler logs it and the function returns
        ' False, because the result was never set.
        On Error GoTo Err_
100:
        If IO.File.Exists(strFileName) Then
110:
            ExistFile = True
120:
        Else
130:
            ExistFile = False
140:
        End If
6000:
        Exit Function

Err_:

6040:
        ErrorSystem.Kluda("Zalktis_Citi", "ExistFile", CStr(Erl), _
                    CStr(Err.Number), Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Pārbauda Failcelu(direktoriju) vai eksistē, rīcībai, ja nevar izveidot kļūdas ziņojumu
    ''' </summary>
    ''' <param name="DirName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ExistDir(ByVal DirName As String) As Boolean
        ' Starts at False, so input shorter than two characters, or any error that jumps to
        ' Err_Renamed, yields False. On Error GoTo 0 at the end switches off the handler before
        ' returning.
        ExistDir = False
        On Error GoTo Err_Renamed
        If Len(DirName) < 2 Then
            Exit Function
        End If
        If Right(DirName, 1) = "\" Then
            ' A trailing backslash is removed first, so "C:\Data\" is checked as "C:\Data".
            DirName = Left(DirName, Len(DirName) - 1)
        End If
        If Left(DirName, 2) = "\\" Then
            ' For a UNC path starting with "\\", a backslash is appended again before calling Dir,
            ' and the result counts as found when Dir returns a non-empty name.
            ExistDir = (Dir(DirName & "\", FileAttribute.Directory) <> "")
        Else
            ExistDir = (Dir(DirName, FileAttribute.Directory) <> "")
        End If
Err_Renamed:
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Selects the first item whose VB6-style ItemData equals Code. If no item matches, the current
    ''' selection is left unchanged. Code is ByRef but is only read.
    ''' </summary>
    Friend Shared Sub AutoSetIDCombo(ByVal Combo1 As ComboBox, ByRef Code As Integer)
10:
        On Error GoTo Err_Renamed
20:
        Dim i As Integer
90:
100:
        For i = 0 To Combo1.Items.Count - 1
110:
            If Microsoft.VisualBasic.Compatibility.VB6.Support.GetItemData(Combo1, i) = Code Then
120:
                Combo1.SelectedIndex = i
130:
                Exit For
            End If
150:
        Next i
2960:
        Exit Sub
Err_Renamed:
2990:
        ErrorSystem.Kluda("Zalktis_Citi", "AutoSetIDCombo", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)
3000:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Noapalo uz 2 cipariem aiz komata atstājot robežaastošajiem tā lielumus- užapaļo daļai kas nepieciešama
    ''' </summary>
    ''' <param name="varNumber"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function Apalot(varNumber As Decimal) As Decimal
10:
        ' Rounds to two decimals with midpoint values going away from zero, not to the nearest
        ' even digit. So 2.345 becomes 2.35 and -2.345 becomes -2.35, where the default banker's
        ' rounding would give 2.34. dufCiparuParbaude relies on this.
        On Error GoTo Err_Renamed

20:
        Dim VarNumber2 As Decimal

21:
        VarNumber2 = Math.Round(varNumber, 2, MidpointRounding.AwayFromZero)
30:

40:
        Return VarNumber2
50:

120:
        Exit Function
Err_Renamed:
2990:
        ErrorSystem.Kluda("Zalktis_Citi", "Apalot " & varNumber, _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)
3000:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Noapalo uz 2 cipariem aiz komata atstājot robežaastošajiem tā lielumus- užapaļo daļai kas nepieciešama
    ''' </summary>
    ''' <param name="varNumber"></param>
    ''' <param name="SkaitsAizKomata">Parād ciparu skaitu pēc komata</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function Apalot(varNumber As Decimal, SkaitsAizKomata As Integer) As Decimal
10:
        ' The same rounding with a caller-chosen number of places. For Decimal, Math.Round accepts
        ' 0 to 28 places. Any other value raises, is logged by the handler, and the function
        ' returns 0.
        On Error GoTo Err_Renamed
        Dim VarNumber2 As Decimal

21:
        VarNumber2 = Math.Round(varNumber, SkaitsAizKomata, MidpointRounding.AwayFromZero)
120:
        Return VarNumber2
        Exit Function
Err_Renamed:
2990:
        ErrorSystem.Kluda("Zalktis_Citi", "Apalot " & varNumber & "; SkaitsAizKomata:" & SkaitsAizKomata, _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)
3000:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the name of the Windows account running the program.
    ''' </summary>
    Friend Shared Function IegutLietotajVardu() As String
        Return Environment.UserName
    End Function
    ''' <summary>
    ''' Returns the NetBIOS name of the local computer.
    ''' </summary>
    Friend Shared Function IegutDatorVardu() As String

        Return Environment.MachineName.ToString()

    End Function

    ''' <summary>
    ''' Returns the accusative form of the month name. The month is clamped to 1–12 first, so 0
    ''' gives "janvāri" and 13 gives "decembri" instead of Choose returning Nothing.
    ''' </summary>
    Friend Shared Function Menesi(ByVal m As Integer) As String
10:
        On Error GoTo Err_

20:
        If m > 12 Then m = 12
30:
        If m < 1 Then m = 1
40:
        Menesi = Choose(m, "janvāri", "februāri", "martu", "aprīli", _
                        "maiju", "jūniju", "jūliju", "augustu", "septembri", "oktobri", "novembri", "decembri")
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "Menesi", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()

    End Function
    ''' <summary>
    ''' Same clamping as Menesi, but it returns the locative forms, such as "janvārī".
    ''' </summary>
    Friend Shared Function Menesii(ByVal m As Integer) As String
10:
        On Error GoTo Err_

20:
        If m > 12 Then m = 12
30:
        If m < 1 Then m = 1
40:
        Menesii = Choose(m, "janvārī", "februārī", "martā", "aprīlī", _
                        "maijā", "jūnijā", "jūlijā", "augustā", "septembrī", "oktobrī", "novembrī", "decembrī")
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "Menesii", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()

    End Function
    ''' <summary>
    ''' Same clamping as Menesi, but it returns the nominative forms, such as "janvāris".
    ''' </summary>
    Friend Shared Function Menesis(ByVal m As Integer) As String
10:
        On Error GoTo Err_

20:
        If m > 12 Then m = 12
30:
        If m < 1 Then m = 1
40:
        Menesis = Choose(m, "janvāris", "februāris", "marts", "aprīlis", _
                        "maijs", "jūnijs", "jūlijs", "augusts", "septembris", "oktobris", "novembris", "decembris")
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "Menesis", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()

    End Function
    ''' <summary>
    ''' Atgriež OS versiju
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function OSVer() As String
10:
        On Error GoTo Err_
        ' Returns the platform and version text, for example "Microsoft Windows NT" followed by
        ' the version numbers.
        OSVer = Environment.OSVersion.ToString()
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "Function_OSVer", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()

    End Function
    ''' <summary>
    ''' Parāda Zalktis versiju
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ZalktisVersija() As String
10:
        On Error GoTo Err_
20:
        ' Builds "Zalktis Major.Minor.Build" from the assembly version.
        ZalktisVersija = "Zalktis " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
110:
        ' The same odd-build test as IsDemoVersion. For odd builds, Sistēmdati.DemoID 1 adds a
        ' demo prefix and 2 adds a training prefix. Any other DemoID leaves the plain text, and
        ' even builds never get a prefix.
        If (Int(My.Application.Info.Version.Build / 2) = My.Application.Info.Version.Build / 2) = False Then
            If Sistēmdati.DemoID = 1 Then
120:
                ZalktisVersija = "Izmēģinājuma(demo) versija: " & ZalktisVersija
            ElseIf Sistēmdati.DemoID = 2 Then
150:
                ZalktisVersija = "Apmācības versija: " & ZalktisVersija
250:
            End If
130:
        End If
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "ZalktisVersija", _
        CStr(Erl), Err.Number.ToString(), _
        Err.Source, Err.Description)

9060:
        Err.Clear()

    End Function
    ''' <summary>
    ''' Atdod failu palīga sarakstu, iztiekot bez faila nosaukuma
    ''' </summary>
    ''' <param name="Failacels"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetFailucelsbezfailanosaukuma(ByVal Failacels As String) As String
10:
        On Error GoTo Err_

20:
        Dim p As Integer

100:
        ' Keeps everything up to and including the last backslash. For example, "C:\a\b.txt" gives
        ' "C:\a\", and a name with no backslash gives "".
        p = InStrRev(Failacels, "\")
110:
        If p > 0 Then
120:
            GetFailucelsbezfailanosaukuma = Mid(Failacels, 1, p)
130:
        Else
140:
            GetFailucelsbezfailanosaukuma = ""
150:
        End If

9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "GetFailucelsbezfailanosaukuma, Failacels=" & Failacels, _
        CStr(Erl), Err.Number.ToString(), _
        Err.Source, Err.Description)

9060:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Atdod faila nosaukumu bez ceļa
    ''' </summary>
    ''' <param name="Failacels_nosaukums"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function GetFailaNosaukumsbezfailacela(ByVal Failacels_nosaukums As String) As String
10:
        On Error GoTo Err_

20:
        Dim p As Integer

30:
        ' Reading Length of a Nothing argument raises. The handler then logs it, and the function
        ' returns Nothing rather than "".
        If Failacels_nosaukums.Length <= 0 Then
40:
            Return ""
50:
        End If

100:
        p = InStrRev(Failacels_nosaukums, "\")
120:
        ' Mid from p + 1 keeps the text after the last backslash: "C:\a\b.txt" has p = 5, which
        ' gives "b.txt". With no backslash, p is 0 and the whole string is returned.
        GetFailaNosaukumsbezfailacela = Mid(Failacels_nosaukums, p + 1)
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "GetFailaNosaukumsbezfailacela, Failacels_nosaukums=" & Failacels_nosaukums, _
        CStr(Erl), Err.Number.ToString(), _
        Err.Source, Err.Description)

9060:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Creates a ZIP holding up to three files, each stored under its bare file name. Empty names
    ''' are skipped. On any error the handler logs and the function returns False.
    ''' </summary>
    Friend Shared Function Zipping(ZipFile As String, File1 As String, File2 As String, File3 As String, DeleteOldZip As Boolean) As Boolean
10:
        On Error GoTo Err_
        If DeleteOldZip = True Then
            File.Delete(ZipFile)
        End If
110:
        ' If the ZIP is still present (DeleteOldZip was False), the function reports success
        ' without writing anything, so an existing archive is never changed.
        If File.Exists(ZipFile) Then
120:
            Return True
        End If
210:
        ' FileMode.CreateNew fails if the file appeared after the existence check, which sends
        ' control to the error handler.
        Using zipToOpen As New FileStream(ZipFile, FileMode.CreateNew)
220:
            Using archive As New ZipArchive(zipToOpen, ZipArchiveMode.Create)
                If File1 <> "" Then
                    archive.CreateEntryFromFile(File1, Path.GetFileName(File1))
                End If
                If File2 <> "" Then
                    archive.CreateEntryFromFile(File2, Path.GetFileName(File2))
                End If
                If File3 <> "" Then
                    archive.CreateEntryFromFile(File3, Path.GetFileName(File3))
                End If
250:
            End Using
260:
        End Using
300:
        Return True
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "ZipFile:" & ZipFile & "; Fails1=" & File1 & "; File2=" & File2, _
                            CStr(Erl), CStr(Err.Number), _
                            Err.Source, Err.Description)

9060:
        Err.Clear()

    End Function


    ''' <summary>
    ''' Atarhivē visu
    ''' </summary>
    ''' <param name="ZipFile"></param>
    ''' <param name="DeZippingFolder"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DeZippingAll(ZipFile As String, DeZippingFolder As String) As Boolean
        Try
            ' The archive and the target folder must both exist beforehand; this method does not
            ' create the folder.
            If ExistFile(ZipFile) = False Then Return False
            If ExistDir(DeZippingFolder) = False Then Return False
            ' This overload of ExtractToDirectory throws if an extracted file already exists. The
            ' exception is caught, logged, and the method returns False.
            System.IO.Compression.ZipFile.ExtractToDirectory(ZipFile, DeZippingFolder)
        Catch ex As Exception
            ErrorSystem.KludaEx("DeZipping;ZipFile:" & ZipFile & "; DeZippingFolder=" & DeZippingFolder, ex)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Atarhivē vienu failu
    ''' </summary>
    ''' <param name="ZipFile"></param>
    ''' <param name="FileNameInZip">Faila nosaukums ZIP arhīvā</param>
    ''' <param name="DezippingFileWithPath">Faila nosaukums ar pilnu ceļu</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DeZippingOne(ZipFile As String, FileNameInZip As String, DezippingFileWithPath As String) As Boolean
        Try
            If ExistFile(ZipFile) = False Then Return False
            ' The target must be a file path. If it names an existing folder, the method returns
            ' False without extracting.
            If ExistDir(DezippingFileWithPath) = True Then Return False
            Using archive As ZipArchive = System.IO.Compression.ZipFile.OpenRead(ZipFile)
                For Each entry In archive.Entries
                    ' Matches on entry.Name, the file name without the folder path inside the
                    ' archive, and extracts only the first match. If nothing matches, the loop
                    ' ends and the method returns False.
                    If entry.Name = FileNameInZip Then
                        ' Overwrite is False, so an existing target file raises. The exception is
                        ' caught, and the method returns False.
                        entry.ExtractToFile(DezippingFileWithPath, False)
                        Return True
                    End If
                Next
            End Using
        Catch ex As Exception
            ErrorSystem.KludaEx("DeZippingOne;ZipFile:" & ZipFile & "; DezippingFileWithPath=" & DezippingFileWithPath, New Exception)
            Return False
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Atdod failu sarakstu no arhīfa
    ''' </summary>
    ''' <param name="ZipFile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ZippingGetFileList(ZipFile As String) As String()
        ' Starts as a zero-length array, so a missing archive or a read error gives an empty array
        ' instead of Nothing.
        Dim pirsstur(-1) As String
        Try
            If ExistFile(ZipFile) = False Then
                ReDim pirsstur(-1)
                Return pirsstur
            End If
            Using archive As ZipArchive = System.IO.Compression.ZipFile.OpenRead(ZipFile)
                For Each entry In archive.Entries
                    ' Each entry's file name is appended in archive order, with folder paths
                    ' inside the ZIP dropped. Duplicate names are kept.
                    pirsstur = pirsstur.Append(entry.Name).ToArray()
                Next
            End Using
            Return pirsstur
        Catch ex As Exception
            ErrorSystem.KludaEx("DeZippingOne;ZipFile:" & ZipFile, New Exception)
            ReDim pirsstur(-1)
            Return pirsstur
        End Try
    End Function


    ''' <summary>
    ''' Used to check a string for an invalid character for use in XML.
    ''' Replace them with an escape sequence.
    ''' </summary>
    ''' <param name="teksts"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function xmlTekstaParbaude(teksts As String) As String
10:
        On Error GoTo Err_

100:
110:
        ' In VB, Nothing compares equal to "", so Nothing input also returns "".
        If teksts = "" Then
120:
            xmlTekstaParbaude = ""
130:
            Exit Function
        End If
200:
        ' Pipe characters are replaced by backslashes. sql_txt does the same, so both helpers
        ' produce matching text.
        teksts = Replace(teksts, "|", "\")
210:
        ' "&" must be escaped before the other entities; done later, it would turn "&lt;" into
        ' "&amp;lt;".
        teksts = Replace(teksts, "&", "&amp;")
220:
        teksts = Replace(teksts, "<", "&lt;")
230:
        teksts = Replace(teksts, ">", "&gt;")
240:
        teksts = Replace(teksts, "'", "&apos;")
250:
        teksts = Replace(teksts, """", "&quot;")
260:
        ' This step and those below strip several single characters given by code point, before
        ' the general control-character filtering.
        teksts = teksts.Replace(ChrW(&H200E), "")
270:
        teksts = teksts.Replace(ChrW(&H200F), "")
271:
        teksts = teksts.Replace(ChrW(&H41A), "")
272:
        teksts = teksts.Replace(ChrW(&H412), "")
        teksts = teksts.Replace(ChrW(&H422), "")

280:
        ' Removes the C0 control characters that XML 1.0 forbids, keeping tab (0x09), line feed
        ' (0x0A) and carriage return (0x0D).
        teksts = Regex.Replace(teksts, "[\u0000-\u0008\u000B\u000C\u000E-\u001F]", "")
        ' A final pass through XmlConvert.IsXmlChar drops any remaining character that XML does
        ' not allow.
        teksts = RemoveInvalidXmlChars(teksts)
300:
        xmlTekstaParbaude = teksts
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "xmlTekstaParbaude; teksts=" & teksts, _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()

    End Function

    ''' <summary>
    ''' Keeps only the chars for which XmlConvert.IsXmlChar is True, testing one UTF-16 char at a
    ''' time.
    ''' </summary>
    Private Shared Function RemoveInvalidXmlChars(texts As String) As String
        Dim teksts As String = texts
        texts = New String(teksts.Where(Function(ch) XmlConvert.IsXmlChar(ch)).ToArray())
        Return texts
    End Function

    ''' <summary>
    ''' Patur vienīgi 2 ciparus aiz komata
    ''' </summary>
    ''' <param name="Cipars"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function dufCiparuParbaude(Cipars As Decimal) As String
10:
        On Error GoTo Err_

100:
        ' Rounds first with Apalot, so 1234.565 becomes 1234.57 before formatting.
        Cipars = Apalot(Cipars)
110:
        dufCiparuParbaude = Format(Cipars, "0.00")
120:
        ' Format follows the current culture. Replacing "." with "," gives a comma decimal
        ' separator either way, for example "1234,57".
        dufCiparuParbaude = Replace(dufCiparuParbaude, ".", ",")
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "dufCiparuParbaude", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Lietoju XML Uzņēmumam valsts iestādēm 
    ''' </summary>
    ''' <param name="Cipars"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function xmlCiparuParbaude(Cipars As Decimal) As String
10:
        On Error GoTo Err_
110:
        ' Keeps at least two decimals and at most nine, with no rounding to two places beforehand.
        ' For example, 12.5 gives "12.50" and 0.123456789012 gives "0.123456789".
        xmlCiparuParbaude = Cipars.ToString("0.00#######")
120:
        ' The format has no group separator, so the only comma is a culture decimal comma. It is
        ' turned into the point that XML numbers use.
        xmlCiparuParbaude = xmlCiparuParbaude.Replace(",", ".")
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "xmlCiparuParbaude", _
        Erl.ToString(), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Pārveido ciparu pierakstu no virknes
    ''' Tiek paņemta vērā sistēmas noblive vai Windows locale informācija , lai
    ''' reāliem skaitļiem variētu bez kļūdām tikt noteikta pareiza izteikšanas robeža.
    ''' </summary>
    ''' <param name="CipTxt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function CipTxtToDec(CipTxt As String) As Decimal
5:
        On Error GoTo Err_
6:
        ' Parses text whose decimal mark may be "." or "," by rewriting it into the current
        ' culture's separator. Nothing returns Nothing, which becomes 0 for Decimal, and a failed
        ' CDec goes to the handler, which also returns 0.
        Dim l As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
10:
        Dim l1 As String = ""
15:
        If IsNothing(CipTxt) Then
            CipTxtToDec = Nothing
            Exit Function
        End If
20:
        If InStr(CipTxt, ".") > 0 Then
30:
            l1 = "."
        End If
40:
        If InStr(CipTxt, ",") > 0 Then
50:
            l1 = l1 & ","
60:
        End If
100:
        ' Text containing both marks is reported and logged, then read with Val. Val only accepts
        ' "." as the decimal mark and stops at the first other character, so "1.234,5" gives
        ' 1.234.
        If l1.Length = 2 Then
110:
            MessageBox.Show("Windows sistēmā nav pareizi noforumlēti ciparu decimālpieraksti (ir ar , un . zīmēm vienā ciparpierakstā, neatbilst latviešu valodas decimālpierakstam)", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:
            ErrorSystem.Kluda("Module1", "Function CipTxtToDec", Erl.ToString(), "Zalktis", "Zalktis", "Windows sistēmā nav pareizi noforumlēts ciparu decimālpieraksti (ir ar , un . zīmēm vienā ciparpierakstā, neatbilst latviešu valodas decimālpierakstam)")
130:
            CipTxtToDec = CDec(Val(CipTxt))
140:
            Exit Function
        End If
160:
        ' With no mark at all, Val reads the leading digits: "123" gives 123, while "" and "abc"
        ' give 0.
        If l1 = "" Then
170:
            CipTxtToDec = CDec(Val(CipTxt))
180:
            Exit Function
        End If
200:
        If l1 = l Then
210:
            CipTxtToDec = CDec(CipTxt)
220:
        Else
230:
            ' With a comma culture, "12.5" becomes "12,5", and CDec then returns 12.5.
            CipTxt = CipTxt.Replace(l1, l)
240:
            CipTxtToDec = CDec(CipTxt)
250:
        End If
9010:
        Exit Function
Err_:
9050:
        ErrorSystem.Kluda("Zalktis_Citi", "CipTxtToDec", _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9060:
        Err.Clear()
    End Function


    ''' <summary>
    ''' Same rules as CipTxtToDec, but for any object converted with Convert.ToString. DBNull
    ''' becomes "" and so gives 0 through Val. Exceptions are logged, and the function returns the
    ''' default 0.
    ''' </summary>
    Friend Shared Function CipObjToDec(CipTxt As Object) As Decimal
        Dim skirt As String = ""
        Dim teksts As String = ""
        Try
            Dim l As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
            If IsNothing(CipTxt) Then
                CipObjToDec = Nothing
                Exit Function
            End If

            teksts = Convert.ToString(CipTxt)
            If InStr(teksts, ".") > 0 Then
                skirt = "."
            End If
            If InStr(teksts, ",") > 0 Then
                skirt = skirt & ","
            End If
            If skirt.Length = 2 Then
                MessageBox.Show("Windows sistēmā nav pareizi noforumlēti ciparu decimālpieraksti (ir ar , un . zīmēm vienā ciparpierakstā, neatbilst latviešu valodas decimālpierakstam);l Kods=" & skirt, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Logs.WriterExceptionLogRecord(New Exception(), "Windows sistēmā nav pareizi noforumlēts ciparu decimālpieraksti (ir ar , un . zīmēm vienā ciparpierakstā, neatbilst latviešu valodas decimālpierakstam); Kods:" & skirt, Logs.Channels.FileDbPaz)
                CipObjToDec = CType(Val(teksts), Decimal)
                Exit Function
            End If
            If skirt = "" Then
                CipObjToDec = CType(Val(teksts), Decimal)
                Exit Function
            End If
            If skirt = l Then
                CipObjToDec = CDec(teksts)
            Else
                teksts = teksts.Replace(skirt, l)
                CipObjToDec = CDec(teksts)
            End If
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "Notes:CipObjToDec;Teksts:" & teksts, Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' SQL komandā svītro likvidējamās rakstzīmes, kas rada grūtības vaicājuma veidošanā
    ''' </summary>
    ''' <param name="teksts"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function sql_txt(teksts As String) As String
        ' Nothing is treated as "". The text is trimmed, pipes become backslashes, apostrophes and
        ' one code point are removed, so "  d'Art " gives "dArt".
        If IsNothing(teksts) Then teksts = ""
        Dim pirmsst As String = teksts.Trim()
        Try
            If pirmsst = "" Then Return ""

            pirmsst = pirmsst.Replace("|", "\")
            pirmsst = pirmsst.Replace("'", "")
            pirmsst = pirmsst.Replace(ChrW(&H200E), "")
        Catch ex As Exception
            ErrorSystem.KludaEx("sql_txt", ex)
        Finally

        End Try
        Return pirmsst
    End Function

    ''' <summary>
    ''' Prefix autocomplete for a combo box, driven by a key event. Backspace first drops the last
    ''' character, and navigation and modifier keys leave the text alone. The loop ends once the
    ''' text matches an item or cannot shrink further.
    ''' </summary>
    Friend Shared Sub AutoComplete(cbo As ComboBox, e As KeyEventArgs, Atļaut_Citu_Tekstu_Ievadi As Boolean)
        If cbo.Text = "" Then Exit Sub
        Dim fi As Integer
        Dim s As String, sFullText As String, ok As Boolean
        If e.KeyCode = Keys.Back Then cbo.Text = Mid(cbo.Text, 1, Len(cbo.Text) - 1)

        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Or
        e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.Home Or e.KeyCode = Keys.End Or
        e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.Menu Or e.KeyCode = Keys.ControlKey Then Exit Sub

        Do
            s = cbo.Text
            ' FindString returns the first item beginning with the typed text, ignoring case, or
            ' -1 if there is none.
            fi = cbo.FindString(s)
            If fi > -1 Then
                sFullText = cbo.Items(fi).ToString()
                cbo.SelectedIndex = fi
                ' After selecting the matched item, the part the user did not type is highlighted,
                ' so typing on replaces it.
                cbo.SelectionStart = s.Length
                cbo.SelectionLength = sFullText.Length
                ok = True
            Else
                ' With one character or none and no match, the first item is selected. This also
                ' ends the shrinking loop below.
                If s.Length = 1 Or s.Length = 0 Then
                    cbo.SelectedIndex = 0
                    cbo.SelectionStart = 0
                    cbo.SelectionLength = Len(cbo.Text)
                    ok = True
                Else
                    ' When free text is not allowed, the last character is dropped and the search
                    ' repeats. With items "Alfa" and "Alfabēts", typing "Alx" shrinks to "Al",
                    ' which then selects "Alfa".
                    If Atļaut_Citu_Tekstu_Ievadi = False Then 'Ja nav Autokomplītē
                        cbo.SelectionStart = s.Length - 1
                        cbo.SelectionLength = s.Length - 1
                        cbo.Text = Mid(cbo.Text, 1, Len(cbo.Text) - 1)
                    Else
                        ok = True
                    End If
                End If
            End If
        Loop Until ok = True

    End Sub
    ''' <summary>
    ''' Eksportē uz xlsxx no aprakstā esošā SQL aprēķina
    ''' </summary>
    ''' <param name="AprekSQL">SQL vaicājums </param>
    ''' <param name="Avots">Modula un apakšprogrammas nosaukums, kura izsauc, kļūdu ziņojumiem</param>
    ''' <remarks></remarks>
    Friend Shared Function EksportsuzxlsX(ByVal AprekSQL As String, ByVal Avots As String) As Boolean
        ' Runs the SQL and writes each column name to row 1 and each record to rows 2 onward of a
        ' new .xlsx sheet. Returns True only after the file is saved. Exceptions are logged with
        ' Avots, and the function returns False.
        Dim p As Integer, u As Integer
10:
        Try
15:
            EksportsuzxlsX = False
20:

21:
22:

185:
            Dim sSaglabasana As String = FailuSistēma.GetNewSaveFile("Jauna Excel faila izveidošana", "*.xlsx", "Atvērtā tipa Excel formāts(*.xlsx)|*.xlsx", "")
190:
            If sSaglabasana = "" Then
200:
                MessageBox.Show("Failu nosaukums nav ievadīts. Mēģiniet vēlreiz eksportēt!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
210:
                Exit Function
            End If

310:
            ' The test is case-sensitive, so "Data.XLSX" becomes "Data.XLSX.xlsx".
            If Right(sSaglabasana, 5) <> ".xlsx" Then
320:
                sSaglabasana = sSaglabasana & ".xlsx"
330:
            End If
340:
350:
            If File.Exists(sSaglabasana) Then
360:
                p = MessageBox.Show("Tāds Excel fails " & sSaglabasana & " jau eksistē." &
                      Environment.NewLine & "Vai tiešām to (varbūt Jums svarīgo) failu izdzēst," &
                      Environment.NewLine & " lai vietā ieliktu jaunu Excel failu ar eksportētiem datiem." &
                      Environment.NewLine & "Iepriekšēja failu nevar atjaunot!" & Environment.NewLine & "Iesaku atbildēt NĒ, lai vēl mēģināt ievadīt jaunu citu faila nosaukumu.", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
370:
                ' 6 is DialogResult.Yes. Any other answer cancels the export, and Yes deletes the
                ' old file before the package is created.
                If p <> 6 Then
380:
                    Exit Function
                ElseIf 6 Then
400:
                    File.Delete(sSaglabasana)
                End If
410:
            End If
            Using excel As New OfficeOpenXml.ExcelPackage(New FileInfo(sSaglabasana))
                excel.Workbook.Worksheets.Add("JaunaTabula")
440:

                Using cmd As New OleDb.OleDbCommand("", DBcnn)
450:

460:
                    cmd.CommandText = (AprekSQL)

471:
                    Dim Rez As OleDb.OleDbDataReader = cmd.ExecuteReader

481:
                    ' Sheet cells are 1-based while reader ordinals are 0-based, hence p - 1. The
                    ' counter p is reused from the dialog result above.
                    For p = 1 To Rez.FieldCount
                        excel.Workbook.Worksheets("JaunaTabula").Cells(1, p).Value =
                        Convert.ToString(Rez.GetName(p - 1))
503:
                    Next
515:
                    u = 2
520:
                    Do While Rez.Read()

531:
                        For p = 1 To Rez.FieldCount

542:
                            ' The checks run in order: numeric values, including numeric strings,
                            ' are stored as Double; dates as short-date text in the current
                            ' culture; and everything else as a string.
                            If IsNumeric(Rez(p - 1)) = True Then
553:
                                excel.Workbook.Worksheets("JaunaTabula").Cells(u, p).Value = CDbl(Rez(p - 1))
560:
                            ElseIf IsDate(Rez(p - 1)) = True Then
570:
                                excel.Workbook.Worksheets("JaunaTabula").Cells(u, p).Value = CDate(Rez(p - 1)).ToShortDateString()
584:
                            Else
595:
                                excel.Workbook.Worksheets("JaunaTabula").Cells(u, p).Value = Convert.ToString(Rez(p - 1))
606:
                            End If
617:

                        Next
628:
                        u += 1
639:
                    Loop
640:
                    Rez.Close()
650:
                End Using
                excel.Save()
            End Using

690:
            MessageBox.Show("Pabeigta eksportēšana uz XLSX !" & Environment.NewLine & " Faaila adrese: " & sSaglabasana, "Izpildīta darbība", MessageBoxButtons.OK, MessageBoxIcon.Information)
            EksportsuzxlsX = True
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "EksportsuzxlsX; Avots: " & Avots, Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Eksportē no TenTec.Windows.iGridLib.iGrid tipa objekta uz Excel datni 
    ''' Jai grid aprēķini iznāk skaitlisku tipu, tad tie saglabājas 
    ''' kā cipari kas apzīmēti formātā kā General (standard)
    ''' Pārveidojot uz float nekādas problēmas nav
    ''' </summary>
    ''' <param name="grid"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function Eksports_NoiGrid_Uzxls(grid As iGrid, Avots As String) As Boolean
        ' Copies the grid's column captions into row 1 and its cell values into rows 2 onward of a
        ' new .xlsx sheet, keeping the values' own types. Dates also get a "dd.MM.yyyy" number
        ' format. Returns True after saving, and exceptions are logged with Avots.
        Try
            Eksports_NoiGrid_Uzxls = False
            ' Windows Explorer dialogs, lai sameklē un iestāda failu uz ko glabāt
            Dim sSaglabasana As String = FailuSistēma.GetNewSaveFile("Jauna Excel faila izveidošana", "*.xlsx", "Atvērtā tipa Excel formāts(*.xlsx)|*.xlsx", "")
            If sSaglabasana = "" Then
                MessageBox.Show("Failu nosaukums nav ievadīts. Mēģiniet vēlreiz eksportēt!", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Function
            End If
            If Zalktis_Library.Conversions.Right(sSaglabasana, 5) <> ".xlsx" Then
                sSaglabasana = sSaglabasana & ".xlsx"
            End If
            If File.Exists(sSaglabasana) Then
                Dim iTeksts As Integer = MessageBox.Show("Tāds Excel fails " & sSaglabasana & " jau eksistē." & Environment.NewLine & "Vai tiešām to (varbūt Jums svarīgo) failu izdzēst," & Environment.NewLine & " lai vietā ieliktu jaunu Excel failu ar eksportētiem datiem." & Environment.NewLine & "Tad iepriekšējo failu nevarēs atjaunot!" & Environment.NewLine & "Iesaku atbildēt NĒ, lai vēl mēģināt ievadīt jaunu citu faila nosaukumu.",
                "",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Only an explicit No keeps the existing file; Yes deletes it before writing.
                If iTeksts = System.Windows.Forms.DialogResult.No Then
                    Exit Function
                Else
                    File.Delete(sSaglabasana)
                End If
            End If
            Using excel As New OfficeOpenXml.ExcelPackage(New FileInfo(sSaglabasana))
                excel.Workbook.Worksheets.Add("JaunaTabula")
                For p = 0 To grid.Cols.Count - 1
                    excel.Workbook.Worksheets("JaunaTabula").Cells(1, (p + 1)).Value = Convert.ToString(grid.Cols(p).Text)
                Next
                For RowIdx = 0 To grid.Rows.Count - 1
                    For p = 0 To grid.Cols.Count - 1
                        If IsDate(grid.Cells(RowIdx, p).Value) = True Then excel.Workbook.Worksheets("JaunaTabula").Cells(RowIdx + 2, p + 1).Style.Numberformat.Format = "dd.MM.yyyy"
                        excel.Workbook.Worksheets("JaunaTabula").Cells(RowIdx + 2, p + 1).Value = grid.Cells(RowIdx, p).Value
                    Next
                Next
                ' Column widths are fitted from the contents of the A1:R5 block.
                excel.Workbook.Worksheets("JaunaTabula").Cells("A1:R5").AutoFitColumns(0)
                excel.Save()
            End Using
            MessageBox.Show("Pabeigta eksportēšana uz Excel failu: " & sSaglabasana & " !", "Izpildīta darbība", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Eksports_NoiGrid_Uzxls = True
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "Eksports_NoiGrid_Uzxlsx; Avots: " & Avots, Logs.Channels.FileDbPaz)
        End Try
    End Function

    ''' <summary>
    ''' Shows the form as a child of frmMain. If the active child is maximized, it is restored first
    ''' and the new form is then maximized, so it appears maximized. Otherwise the form is shown at
    ''' its own size.
    ''' </summary>
    Friend Shared Sub ParaditF(ByVal frm As Form)

        If Not IsNothing(My.Forms.frmMain.ActiveMdiChild) Then

            If My.Forms.frmMain.ActiveMdiChild.WindowState = FormWindowState.Maximized Then
                My.Forms.frmMain.ActiveMdiChild.WindowState = FormWindowState.Normal
                frm.MdiParent = My.Forms.frmMain
                frm.Show()
                frm.WindowState = FormWindowState.Maximized
                frm.BringToFront()
            Else
                frm.MdiParent = My.Forms.frmMain
                frm.Show()
                frm.BringToFront()
            End If

        Else

            frm.MdiParent = My.Forms.frmMain

            frm.Show()

        End If

    End Sub
    ''' <summary>
    ''' Ja e-pasta adrese ir derīga tad atgriež TRUE
    ''' </summary>
    ''' <param name="eadrese"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DerigaEAdrese(eadrese As String) As Boolean
300:
        Try
310:
            Dim addr = New System.Net.Mail.MailAddress(eadrese)
320:
        Catch ex As Exception
330:
            Return False
        End Try
350:
        Return True
    End Function
    ''' <summary>
    ''' Ja personas kods ir strādājošs tad atgriež patiesu vērtību, kuro iespēj noteikt pēc pirmajiem skaitļiem 
    ''' </summary>
    ''' <param name="PK"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function DerigsPersonasKods(PK As String) As Boolean
10:
        On Error GoTo Err_
100:
        Dim PersKods As String
110:
        Dim PārbSumma As Integer = 0

200:
        ' Hyphens and outer spaces are removed first, so "123456-78908" is checked as the 11
        ' digits "12345678908". A Nothing argument raises and goes to the handler, which returns
        ' False.
        PersKods = PK.Replace("-", "")
210:
        PersKods = PersKods.Trim

250:
        If PersKods.Length <> 11 Then Return False

260:
        If IsNumeric(PersKods) = False Then Return False

300:
        ' The first ten digits are weighted 1, 6, 3, 7, 9, 10, 5, 8, 4, 2. For 1234567890 the sum
        ' is 1+12+9+28+45+60+35+64+36+0 = 290.
        PārbSumma += 1 * CInt(PersKods.Substring(0, 1))
310:
        PārbSumma += 6 * CInt(PersKods.Substring(1, 1))
320:
        PārbSumma += 3 * CInt(PersKods.Substring(2, 1))
330:
        PārbSumma += 7 * CInt(PersKods.Substring(3, 1))
340:
        PārbSumma += 9 * CInt(PersKods.Substring(4, 1))
350:
        PārbSumma += 10 * CInt(PersKods.Substring(5, 1))
360:
        PārbSumma += 5 * CInt(PersKods.Substring(6, 1))
370:
        PārbSumma += 8 * CInt(PersKods.Substring(7, 1))
380:
        PārbSumma += 4 * CInt(PersKods.Substring(8, 1))
390:
        PārbSumma += 2 * CInt(PersKods.Substring(9, 1))

400:
        ' The most the weighted sum can reach is 9 × 55 = 495, so 1101 minus it stays between 606
        ' and 1101.
        PārbSumma = 1101 - PārbSumma
410:
        ' This is a modulo 11 step: 1101 - 290 = 811, and 811 - 11 × 73 = 8. So the code is valid
        ' only when the eleventh digit is 8. A result of 10 can never equal one digit, which gives
        ' False.
        PārbSumma = PārbSumma - (11 * Int(PārbSumma / 11))

420:
        If PārbSumma = CInt(PersKods.Substring(10, 1)) Then Return True

430:
        Return False
Err_:
9230:
        ErrorSystem.Kluda("Zalktis_Citi.Dažādi", "DerigsPersonasKods; PK: " & PK, _
        CStr(Erl), CStr(Err.Number), _
        Err.Source, Err.Description)

9240:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Pārbauda xml pret shēmu xsd
    ''' </summary>
    ''' <param name="strxml"></param>
    ''' <param name="xsdPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function ValidateXMLfromXSDschema(strxml As String, xsdPath As String) As Boolean
        ' Parses strxml, attaches the schema read from xsdPath, and validates the document. Every
        ' error and warning is routed to ValidationEventHandler. Any collected message makes the
        ' result False and is shown to the user. Exceptions are shown with their stack trace, and
        ' the function returns False.
        ValidatexmlfromxsdschemaText = ""
        Try
            Using objValidatingReader As System.Xml.XmlReader = System.Xml.XmlReader.Create(xsdPath)
                Dim objXmlDocument As New System.Xml.XmlDocument
                objXmlDocument.LoadXml(strxml)
                objXmlDocument.Schemas.Add("", objValidatingReader)
                ' With a handler supplied, Validate reports problems through the callback instead
                ' of throwing, so the result depends only on the collected text.
                objXmlDocument.Validate(AddressOf ValidationEventHandler)
                If ValidatexmlfromxsdschemaText = "" Then Return True
                MessageBox.Show(ValidatexmlfromxsdschemaText)
                Return False
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message + Environment.NewLine + ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Appends each message, errors and warnings alike, on its own line to the shared message
    ''' field.
    ''' </summary>
    Friend Shared Sub ValidationEventHandler(sender As Object, e As System.Xml.Schema.ValidationEventArgs)
        ValidatexmlfromxsdschemaText += e.Message + Environment.NewLine
    End Sub
    ''' <summary>
    ''' Programmas atjaunināšana 
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Sub AppAutoupdate()
        Try

        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "AUtoUpdate!", Logs.Channels.FileDbPaz)
        End Try
    End Sub
End Class
End Namespace
