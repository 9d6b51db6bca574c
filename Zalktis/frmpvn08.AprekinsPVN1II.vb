Imports System.Data.OleDb
Imports Zalktis.Zalktis_Citi

Partial Friend Class frmpvn08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The selected index picks the period: 0 to 11 are months, 12 to 15 are quarters and 16 to 17
    ''' are half-years.
    ''' </summary>
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The text is read as the year through Val, so text that is not a number gives year 0.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Columns are addressed by the keys "1", "2" and "4" to "9"; column "3" is not filled here.
    ''' </summary>
    Friend WithEvents IGridPVN1II As TenTec.Windows.iGridLib.iGrid

    ''' <summary>
    ''' Fills the grid with one row per ledger document that has a debit entry on a reporting
    ''' account in the chosen period. The reporting accounts come from report type 1, code 104.
    ''' Earlier rows are cleared first.
    ''' </summary>
    Private Sub AprekinatPVN1II()
10:     On Error GoTo lINI_ERR

20:     Dim MySQL, MySQL2 As String
        Dim MyREADER As OleDb.OleDbDataReader = Nothing
        Dim MyREADER2 As OleDb.OleDbDataReader = Nothing
21:
22:     Dim SQLDateFrom As String = ""
25:     Dim rezultats As Boolean = True                                ' Tiks izdarīts SQL pieprasījums
26:     Dim Konti As New Hashtable
27:     Dim Name As String = ""
        Dim PVNnr As String = ""
        Dim Summa21 As Decimal = 0
        Dim Summa22 As Decimal = 0
        Dim Summa23 As Decimal = 0

28:     Dim valsts As String = ""
        Dim doknr As String = ""
        ' Now only reaches the grid if the first document's detail query returns no rows.
        Dim datums As Date = Now()
        Dim personalID As Integer = -1

30:     Using MyCOMMAND As OleDb.OleDbCommand = _
            New OleDbCommand("", DBcnn)
            ' A second command is needed because MyCOMMAND's reader stays open over the whole
            ' document loop.
            Using MyCOMMAND2 As OleDb.OleDbCommand = _
                New OleDbCommand("", DBcnn)

40:             Me.Cursor = Cursors.WaitCursor

50:             IGridPVN1II.Rows.Clear()


                ' Izvēlas datu atlases kritērijus
70:             Select Case ComboBox2.SelectedIndex
                    Case 0 To 11
                        ' The index plus one is the month number. The literal is built in
                        ' #MM/DD/YYYY# order.
                        SQLDateFrom = " AND Datums >= #" & (ComboBox2.SelectedIndex + 1).ToString("00") & "/01/"
                        SQLDateFrom = SQLDateFrom & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
                        ' DateSerial with day 0 of the next month gives the last day of the
                        ' selected month. For index 1 in 2024 this is DateSerial(2024, 3, 0),
                        ' which is 29 February, so "29" is written.
                        SQLDateFrom = SQLDateFrom & " AND Datums < #" & (ComboBox2.SelectedIndex + 1).ToString("00") & _
                             "/" & DateSerial(Val(ComboBox1.Text), ComboBox2.SelectedIndex + 1 + 1, 0).Day.ToString("00") & "/"
                        SQLDateFrom = SQLDateFrom & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
                        ' Ceturksnis
                    Case 12
                        SQLDateFrom = " AND Datums >= #01/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
                        SQLDateFrom = SQLDateFrom & " AND Datums < #03/31/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
                    Case 13
                        SQLDateFrom = " AND Datums >= #04/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
                        SQLDateFrom = SQLDateFrom & " AND Datums < #06/30/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
                    Case 14
                        SQLDateFrom = " AND Datums >= #07/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
                        SQLDateFrom = SQLDateFrom & " AND Datums < #09/30/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
                    Case 15
                        SQLDateFrom = " AND Datums >= #10/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
                        SQLDateFrom = SQLDateFrom & " AND Datums < #12/31/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
                        ' Puse
                    Case 16
                        SQLDateFrom = " AND Datums >= #01/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
                        SQLDateFrom = SQLDateFrom & " AND Datums < #06/30/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
                    Case 17
                        SQLDateFrom = " AND Datums >= #07/01/" & CInt(Val(ComboBox1.Text)) & " 00:00:00 AM# "
                        SQLDateFrom = SQLDateFrom & " AND Datums < #12/31/" & CInt(Val(ComboBox1.Text)) & " 23:59:59 PM# "
                    ' With no period chosen the calculation stops after the message.
                    Case Else ' Pārējie..kļūda
                        MessageBox.Show("Kļūda case izvēlē, selectindex vērtība: " & ComboBox2.SelectedIndex)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                End Select
                ' Nepieciešams izveidot daļu no vaicājuma
                ' kuram jābūt: Formas 1.-2. izveidē \ ierakstu atlasei

106:            MySQL2 = "SELECT Parskkonts FROM Parskats " & _
                    " INNER JOIN Parskchild ON Parskats.ParskID = ParskChild.ParskID " & _
                    " WHERE  Parskveids = 1 AND Parskatkods = 104"


107:            MyCOMMAND.CommandText = MySQL2


108:            MyREADER = MyCOMMAND.ExecuteReader


109:            If MyREADER.HasRows = False Then
110:                rezultats = False
                    ' Nav izvēlēti konti
111:            Else
                    ' Jāpilda masīvs ar kontiem
112:                Do While MyREADER.Read
113:                    If Not Konti.ContainsKey(CStr(MyREADER("Parskkonts"))) Then Konti.Add(CStr(MyREADER("Parskkonts")), CStr(MyREADER("Parskkonts")))
114:                Loop
115:            End If
116:            MyREADER.Close()


117:            If rezultats = True Then
                    '-----------Darījumu summa-----------2-1----------
                    ' 2.-1. Summa (000) - lauks ir jāaizpilda visam periodam - tiek uzrādīta kopējā summa no
                    ' grāmatvedības konta 4* debets mīnus kredīts.
                    '  
                    '--------------PVN-------------------2-2----------
                    ' P V N (000) (PVN konta) debets minus kredīts. Grāmatvedības konts(873) operācijas summa. 
                    '  
                    '------Neapliekamo darījumu daļa---2-3----------
                    ' Ja summām 2.-1  un 2.-2 ir izmantoti dažādi grāmatojumu konti, tad iekļauj šajā kolonā summu no
                    ' grāmatvedības konta 4* debets mīnus kredīts. (Kreditoru parādiem tur būtu bilance (kredīts mīnus
                    ' debets). Šī kolonna jāaizpilda tikai gadījumos, ja nav iekļautas visas summas 2.- 1. kolonnā (parasti kļūdu labošanas ierakstu gadījumā).
                    ' Debitoru parādu nodokļa periodiskajā deklarācijā nedrīkst iekļaut! 
                    '  
                    ' Nodokļu konsultanta atzinumā par 2007.gada pārejas periodu pie §7 " darījumu daļa"
                    ' izskatīts šāds kļūdaino ierakstu labojums: 4 ;* * debets kredīts. Labošanas izdevumi par
                    ' iepriekšējā periodā iegādātajām prečvērtībām apliekami ar pievienotās vērtības nodokli pie
                    ' pārdošanas vai nolietošanas. 2.-3. kolonnā šīs summas tiek iekļautas, bet maksājamā PVN
                    ' aprēķinam netiek iekļautas
118:                MySQL = "SELECT Hrono.HronoID, Datums FROM Hrono " & _
                     " INNER JOIN Hronokont " & _
                     " ON Hrono.HronoID = Hronokont.HronoID " & _
                     " WHERE Kontets = 1 " & SQLDateFrom & "AND DKonts IN (" & MySQL2 & ")" & _
                     " GROUP BY Hrono.HronoID, Datums ORDER BY Datums"

120:                MyCOMMAND.CommandText = MySQL

130:                MyREADER = MyCOMMAND.ExecuteReader

140:                Do While MyREADER.Read
150:                    MySQL = "SELECT * FROM (Hrono " & _
                            " INNER JOIN Hronokont ON Hrono.HronoID = Hronokont.HronoID) " & _
                            " INNER JOIN Personal ON Hrono.PersonalID = Personal.PersonalID" & _
                            " WHERE Hrono.HronoID = " & CInt(MyREADER!HronoID)
160:                    MyCOMMAND2.CommandText = MySQL

                        ' The detail reader is closed before the outer reader moves to the next
                        ' document.
170:                    MyREADER2 = MyCOMMAND2.ExecuteReader
180:                    Do While MyREADER2.Read
                            ' Vārds un uzvārds
190:                        Name = CStr(MyREADER2!Name) & " " & CStr(MyREADER2!Vards)
                            ' PVNnr
191:                        PVNnr = If(IsDBNull(MyREADER2!PvnNr), "", CStr(MyREADER2!PvnNr))
192:                        If Konti.ContainsValue(CStr(MyREADER2!DKonts)) = False Then
                                ' An entry whose debit account is not a reporting account adds to
                                ' 2-1 in SummaLVL and to 2-3 in Summa.
                                Summa21 = Summa21 + CDec(MyREADER2!SummaLVL)
                                Summa23 = Summa23 + CDec(MyREADER2!Summa)
                            End If
                            ' Summa22
193:                        If Konti.ContainsValue(CStr(MyREADER2!DKonts)) = True Then
                                ' An entry on a reporting account adds its SummaLVL only to the
                                ' VAT column 2-2. Konti holds each account as both key and value.
                                Summa22 = Summa22 + CDec(MyREADER2!SummaLVL)
                            End If
194:                        valsts = MyREADER2!ValutasKods
195:                        doknr = CStr(MyREADER2("Hrono.Rezerve1")) & " " & CStr(MyREADER2!Docnr)
196:                        datums = MyREADER2!Datums
197:                        personalID = MyREADER2("Hrono.PersonalID")
198:                    Loop
220:                    MyREADER2.Close()
230:                    IGridPVN1II.Rows.Add()
240:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "1").Value = Name ' Viens
250:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "2").Value = PVNnr ' Divi
260:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "4").Value = Summa21 ' Trīs 2.-1.
270:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "5").Value = Summa22 ' Četri 2.-2.
280:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "6").Value = Summa23 ' Pieci

290:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "7").Value = valsts
300:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "8").Value = doknr
310:                    IGridPVN1II.Cells(IGridPVN1II.Rows.Count - 1, "9").Value = datums


320:                    Name = "" ' Viens
                        ' The resets keep each grid row to the totals of one document only.
                        PVNnr = "" ' Divi
                        Summa21 = 0 ' Trīs 2.-1.
                        Summa22 = 0 ' Četri 2.-2.
                        Summa23 = 0 ' Pieci
321:                    valsts = ""
                        doknr = ""
                        ' If a document's detail query returns no rows, its row is still added,
                        ' showing these reset values.
                        datums = Nothing
                        personalID = -1
330:                Loop
340:                MyREADER.Close()
341:            End If
342:            Konti.Clear()

350:        End Using
360:    End Using

680:    IGridPVN1II.Cols.AutoWidth()
751:    IGridPVN1II.Rows.AutoHeight()
760:
800:    Me.Cursor = Cursors.Default
9560:   Exit Sub

' Rows already added stay in the grid. Erl reports the numeric label of the failing line.
lINI_ERR:
9580:   Me.Cursor = Cursors.Default
        If MyREADER2 IsNot Nothing AndAlso Not MyREADER2.IsClosed Then MyREADER2.Close()
        If MyREADER IsNot Nothing AndAlso Not MyREADER.IsClosed Then MyREADER.Close()
9590:   ErrorSystem.Kluda("frmpvn07", "AprekinatPVN1II", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

End Class
