' A form that writes or removes fixed-asset depreciation rows in PLdati for the date in
' DateTimePicker1. Command1_Click sends control to one of three routines: code 10 entries at the
' PLfinnoliet rate, code 11 entries at the PLnodnoliet rate, or deletion of the chosen code's rows
' on that date. Each routine groups PLdati by PLsarakstsID and skips any asset that has a code 3
' row. Frmplnol_Load fills Combo1 with PLgrupa entries, which narrow each routine to one
' PLgrupaID. All database work goes through the shared DBcnn connection.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
''' <summary>
''' Combo1 index 0 is the "all assets" entry and adds no group filter, while each later index
''' carries a PLgrupaID set by Support.SetItemData in the Load handler.
''' </summary>
Friend Class Frmplnol
	Inherits System.Windows.Forms.Form
	
	' Aprēķināt nolietojumu   - 3
	
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:     On Error GoTo ErrorHandler


100:    If Option3.Checked = True Then

101:        If Option1.Checked = True Then

102:            Call AprekinatFinNolietojumu()

103:        ElseIf Option2.Checked = True Then

104:            Call AprekinatNodNolietojumu()

105:        End If

120:    ElseIf Option4.Checked = True Then

130:        Call Nodzestnolietojumu()

140:    End If

9200:   Exit Sub
' Each routine has its own handler, so only errors raised in this dispatch reach here, and Erl()
' reports the numbered label where the error occurred.
ErrorHandler:
9230:   Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Command1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

    ''' <summary>
    ''' Sums PLsumplus of codes 1, 2 and 4 as the base value, sums code 10 PLsumminus as
    ''' depreciation already taken, and takes code 5 as the liquidation value. Counts months from
    ''' the latest code 10 date, falling back to the code 1 date, then the picker date, up to the
    ''' picker's month. For example, base 1200, liquidation 0, rate 20, last entry in 2023-10 and
    ''' picker in 2024-01 give 3 months, so 1200×20/100/12×3 = 60. When the last entry is already in
    ''' the picker's month, 0 months gives 0 and no row, so a second run in that month adds nothing.
    ''' </summary>
    Private Function AprekinatFinNolietojumu() As Boolean

10:     On Error GoTo ErrorHandler

40:     Dim SQL As String
50:     Dim SQL_Sub As String

60:     Dim DatAprNol As Date
70:     Dim menSkaits As Decimal
80:     Dim nolMen As Decimal
81:     Dim aprPamat As String
82:     Dim irN As Integer = 0

83:     Dim LikvVerts As Decimal

21:     Using openCNN As New System.Data.OleDb.OleDbCommand("", DBcnn)

90:         SQL_Sub = "SELECT PLsaraksts.PLsarakstsID FROM PLdati, PLsaraksts WHERE PLdati.PLSarakstsID = PLsaraksts.PLsarakstsID AND PLdatikods = 3"

            ' izlaiž sarindot neaktīvi likvidētos

100:        SQL = "SELECT PLsaraksts.PLsarakstsID, "
110:        SQL = SQL & " SUM(IIF(PLdatikods = 1 OR PLdatikods = 2 OR PLdatikods = 4,PLsumplus,0)) AS SakVert, "
120:        SQL = SQL & " SUM(IIF(PLdatikods = 10, PLsumminus,0)) AS Noliet, "
130:        SQL = SQL & " MAX(IIF(PLdatikods = 10, PLdatidatums, Null)) AS NolDatums, "
131:        SQL = SQL & " MAX(IIF(PLdatikods = 1, PLdatidatums,Null)) AS SanDatums, "
140:        SQL = SQL & " MAX(PLfinnoliet) AS PLfinnoliet, "
141:        SQL = SQL & " SUM(iif(PLdatikods=5, PLsumplus,0)) AS LikvVertiba "
150:        SQL = SQL & " FROM PLsaraksts, PLdati "

160:        SQL = SQL & " WHERE PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID AND "
170:        SQL = SQL & " PLsaraksts.PLsarakstsID NOT IN (" & SQL_Sub & ") "

            ' Izvēlētā grupa

190:        If Combo1.SelectedIndex > 0 Then

200:            SQL = SQL & " AND PLgrupaID = " & Support.GetItemData(Combo1, Combo1.SelectedIndex)

210:        End If
            ' Rādam visas grupas

220:        SQL = SQL & " GROUP BY PLsaraksts.PLsarakstsID"


300:        openCNN.CommandText = SQL


301:        Using dbReader As System.Data.OleDb.OleDbDataReader = openCNN.ExecuteReader()

400:        While dbReader.Read()


410:            If (IsNothing(dbReader("NolDatums")) = True) Or (IsDBNull(dbReader("NolDatums"))) Then
                    ' Ja nav, tad aprēķinam jaunu nol.datumu no sākuma

420:                If (IsNothing(dbReader("SanDatums")) = True) Or (IsDBNull(dbReader("SanDatums"))) Then
430:                    DatAprNol = Me.DateTimePicker1.Value
440:                Else
450:                    DatAprNol = dbReader("SanDatums")
460:                End If

470:            Else
480:                DatAprNol = dbReader("NolDatums")
490:            End If


500:            menSkaits = 0
510:            While Val(DatAprNol.ToString("yyyyMM")) < Val(DateTimePicker1.Value.ToString("yyyyMM"))
530:                DatAprNol = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, DatAprNol)
540:                menSkaits = menSkaits + 1
550:            End While


560:            If (IsNothing(dbReader("LikvVertiba")) = True) Or (IsDBNull(dbReader("LikvVertiba"))) Then
                    ' A missing liquidation value counts as zero, so the whole base value is
                    ' depreciable.
                    LikvVerts = 0
                Else
                    ' Option Strict Off lets the reader's value convert to Decimal without an
                    ' explicit cast.
                    LikvVerts = dbReader("LikvVertiba")
                End If


610:            nolMen = Zalktis_Citi.Dažādi.Apalot((CType(dbReader.Item("SakVert"), Decimal) - LikvVerts) * CType(dbReader.Item("PLfinnoliet"), Decimal) / 100 / 12 * menSkaits)


620:            aprPamat = "Aprēķins: (" & CType(dbReader.Item("SakVert"), String) & "-likv.vērt.:" & LikvVerts & ")x" & CType(dbReader.Item("PLfinnoliet"), String) & ":100:12x" & CType(menSkaits, String)


                ' nostādam, lai nenoliet pāri par vērtību
640:            If nolMen > CType(dbReader.Item("Sakvert"), Decimal) - LikvVerts - CType(dbReader.Item("Noliet"), Decimal) Then

650:                nolMen = CType(dbReader.Item("Sakvert"), Decimal) - LikvVerts - CType(dbReader.Item("Noliet"), Decimal)

660:            End If

670:            If nolMen < 0 Then
                    ' The remainder goes negative when earlier entries or the liquidation value
                    ' already exceed the base value. Clamping to zero means no row is written for
                    ' that asset.
                    nolMen = 0
                End If

700:            If nolMen > 0 Then
701:                irN = irN + 1

                    ' ierakstām PLdati.

710:                Call Zalktis_DB.DatuIevade.AddPLdati(-1, dbReader.Item("PLsarakstsID"), DateTimePicker1.Value, 0, nolMen, 10, aprPamat)

810:            End If

910:        End While

920:        dbReader.Close()
            End Using

1000:   End Using

1020:   MessageBox.Show("Pamatlīdzekļu nolietojuma aprēķins veiksmīgi pabeigts " & irN & " pamatlīdzekļiem !", "", MessageBoxButtons.OK, MessageBoxIcon.Information)


9200:   Exit Function
' Resets the cursor and reports the failing label. Rows already added by AddPLdati before the
' failure are not undone here, and the completion message is skipped.
ErrorHandler:

9220:   Cursor = System.Windows.Forms.Cursors.Default
9230:   Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function AprekinatFinNolietojumu", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Function

    ''' <summary>
    ''' Charges declining balance at most once per run: (base − code 11 total) × PLnodnoliet / 100.
    ''' GadskaitaDalaMen is only ever 0 or 1, so several missed years still give a single year's
    ''' amount. If there is no code 11 row but a code 1 date exists, the start becomes 31 December
    ''' of the year before the picker's year, which yields exactly one charge. With neither date,
    ''' the start is the picker date and nothing is charged. For example, base 1000, prior 200 and
    ''' rate 25 give 800×25/100 = 200, capped at the 800 left. Unlike the code 10 routine, this one
    ''' has no liquidation value.
    ''' </summary>
    Private Function AprekinatNodNolietojumu() As Boolean

10:     On Error GoTo ErrorHandler

40:     Dim SQL As String
50:     Dim SQL_Sub As String

60:     Dim DatAprNol As Date
70:     Dim GadskaitaDalaMen As Decimal
80:     Dim nolMen As Decimal
81:     Dim aprPamat As String
82:     Dim irN As Integer = 0

21:     Using openCNN As New System.Data.OleDb.OleDbCommand("", DBcnn)

90:         SQL_Sub = "SELECT PLsaraksts.PLsarakstsID FROM PLdati, PLsaraksts WHERE PLdati.PLSarakstsID = PLsaraksts.PLsarakstsID AND PLdatikods = 3"

            ' izlaiž sarindot neaktīvi likvidētos

100:        SQL = "SELECT PLsaraksts.PLsarakstsID, "
110:        SQL = SQL & " SUM(IIF(PLdatikods = 1 OR PLdatikods = 2 OR PLdatikods = 4,PLsumplus,0)) AS SakVert, "
120:        SQL = SQL & " SUM(IIF(PLdatikods = 11, PLsumminus,0)) AS Noliet, "
130:        SQL = SQL & " MAX(IIF(PLdatikods = 11, PLdatidatums, Null)) AS NolDatums, "
131:        SQL = SQL & " MAX(IIF(PLdatikods = 1, PLdatidatums,Null)) AS SanDatums, "
140:        SQL = SQL & " MAX(PLnodnoliet) AS PLnodnoliet "
150:        SQL = SQL & " FROM PLsaraksts, PLdati "

160:        SQL = SQL & " WHERE PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID AND "
170:        SQL = SQL & " PLsaraksts.PLsarakstsID NOT IN (" & SQL_Sub & ") "

            ' Izvēlētā grupa

190:        If Combo1.SelectedIndex > 0 Then

200:            SQL = SQL & " AND PLgrupaID = " & Support.GetItemData(Combo1, Combo1.SelectedIndex)

210:        End If
            ' Rādam visas grupas

220:        SQL = SQL & " GROUP BY PLsaraksts.PLsarakstsID"


300:        openCNN.CommandText = SQL

310:        Using dbReader As System.Data.OleDb.OleDbDataReader = openCNN.ExecuteReader()

            ' Nolieto tikai ja:
            ' Finanšu nolietojums un izvēlēts Fin.uzsk.,
            ' Nodokļu nolietojums un izvēlēts likv.nodokļa vajadzībām
            ' tad aprēķinam

400:        While dbReader.Read()

410:            If (IsNothing(dbReader("NolDatums")) = True) Or (IsDBNull(dbReader("NolDatums"))) Then
                    ' Ja nav, tad aprēķinam jaunu nol.datumu no sākuma

420:                If (IsNothing(dbReader("SanDatums")) = True) Or (IsDBNull(dbReader("SanDatums"))) Then
430:                    DatAprNol = Me.DateTimePicker1.Value
440:                Else
450:                    DatAprNol = New Date(DateTimePicker1.Value.Year - 1, 12, 31)
460:                End If

470:            Else
480:                DatAprNol = dbReader("NolDatums")
490:            End If


500:            GadskaitaDalaMen = 0
510:            While DatAprNol.Year < DateTimePicker1.Value.Year

530:                DatAprNol = DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, DatAprNol)
540:                GadskaitaDalaMen = 1

550:            End While


610:            nolMen = GadskaitaDalaMen * Zalktis_Citi.Dažādi.Apalot((CType(dbReader.Item("SakVert"), Decimal) - CType(dbReader.Item("Noliet"), Decimal)) * CType(dbReader.Item("PLnodnoliet"), Decimal) / 100)

620:            aprPamat = "Aprēķins: (" & CType(dbReader.Item("SakVert"), String) & "-" & CType(dbReader.Item("Noliet"), String) & ")x" & CType(dbReader.Item("PLnodnoliet"), String) & ":100"


                ' nostādam, lai nenoliet pāri par vērtību
640:            If nolMen > CType(dbReader.Item("Sakvert"), Decimal) - CType(dbReader.Item("Noliet"), Decimal) Then

650:                nolMen = CType(dbReader.Item("Sakvert"), Decimal) - CType(dbReader.Item("Noliet"), Decimal)

660:            End If


670:            If nolMen < 0 Then
                    ' A negative remainder, meaning the asset is already over-depreciated, becomes
                    ' zero, so the AddPLdati call below is skipped.
                    nolMen = 0
                End If

700:            If nolMen > 0 Then
701:                irN = irN + 1

                    ' ierakstām PLdati.

710:                Call Zalktis_DB.DatuIevade.AddPLdati(-1, dbReader.Item("PLsarakstsID"), DateTimePicker1.Value, 0, nolMen, 11, aprPamat)

810:            End If

910:        End While

920:        dbReader.Close()
            End Using

1000:   End Using

1020:   MessageBox.Show("Pamatlīdzekļu nolietojuma aprēķins veiksmīgi pabeigts " & irN & " pamatlīdzekļiem!", "", MessageBoxButtons.OK, MessageBoxIcon.Information)


9200:   Exit Function
' Same recovery as the code 10 routine: entries written before the error remain, and the summary
' message is not shown.
ErrorHandler:

9220:   Cursor = System.Windows.Forms.Cursors.Default
9230:   Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function AprekinatNodNolietojumu", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Function

    ''' <summary>
    ''' Selects the PLdati rows to delete: rows of non-excluded assets whose date, formatted as
    ''' day-month-year, equals the picker's date, so the time of day is ignored. Option1 limits this
    ''' to code 10 and Option2 to code 11. With neither checked, the code condition is omitted and
    ''' rows of every code on that date match. The group filter from Combo1 applies as in the
    ''' calculating routines.
    ''' </summary>
    Private Function Nodzestnolietojumu() As Boolean

10:     On Error GoTo ErrorHandler

30:     Dim SQL As String
40:     Dim SQL_Sub As String

90:     SQL_Sub = "SELECT PLsaraksts.PLsarakstsID FROM PLdati, PLsaraksts WHERE PLdati.PLSarakstsID = PLsaraksts.PLsarakstsID AND PLdatikods = 3"

100:    SQL = "SELECT PLdati.PLdatiID FROM PLdati, PLsaraksts WHERE PLdati.PLsarakstsID = PLsaraksts.PLsarakstsID AND "
101:    SQL = SQL & " PLsaraksts.PLsarakstsID NOT IN (" & SQL_Sub & ") AND "

110:    If Option1.Checked = True Then
120:        SQL = SQL & " PLdatikods = 10 AND "
130:    ElseIf Option2.Checked = True Then
140:        SQL = SQL & " PLdatikods = 11 AND "
150:    End If


160:    SQL = SQL & " FORMAT(PLdatidatums,'DDMMYYYY') = '" & Me.DateTimePicker1.Value.ToString("ddMMyyyy") & "' "

        ' Izvēlētā grupa

170:    If Combo1.SelectedIndex > 0 Then

180:        SQL = SQL & " AND PLgrupaID = " & Support.GetItemData(Combo1, Combo1.SelectedIndex)

190:    End If
        ' Rādam visas grupas

200:    SQL_Sub = SQL

        ' The whole selection becomes an IN subquery on PLdatiID, so the delete touches only the
        ' PLdati rows that the joined, filtered query identified.
        SQL = "DELETE FROM PLdati WHERE PLdatiID IN (" & SQL_Sub & ")"

        ' The delete runs through Apkope.SQLizpilde with the form name. The success message that
        ' follows does not depend on how many rows were removed.
        Call Zalktis_DB.Apkope.SQLizpilde(SQL, Me.Name)

220:    MessageBox.Show("Nodzēšanas operācija veiksmīgi izpildīta!", "", MessageBoxButtons.OK, MessageBoxIcon.Information)


9200:   Exit Function
' On failure, the cursor is reset and the error is reported with the label where it occurred. The
' success message is not shown.
ErrorHandler:

9220:   Cursor = System.Windows.Forms.Cursors.Default
9230:   Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Function Nodzestnolietojumu", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Function

    ''' <summary>
    ''' Sets a fixed size only when the window is in the normal state and defaults the picker to
    ''' today. It rebuilds Combo1 so that entry 0 is "all" and each later entry's item data is its
    ''' PLgrupaID, in PLgrupakods order. Selecting index 0 at the end means the routines start with
    ''' no group filter.
    ''' </summary>
    Private Sub Frmplnol_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

10:     On Error GoTo ErrorHandler

21:     Dim openCNN As New System.Data.OleDb.OleDbCommand("", DBcnn)


30:     If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
40:         Me.SetBounds(0, 0, 558, 377)
60:     End If

        ' Datuma iestatīšana
100:    DateTimePicker1.Value = DateTime.Now

110:    Combo1.Items.Clear()
111:    Combo1.Items.Add("<visi pamatlīdzekļi>")


120:    openCNN.CommandText = "SELECT * FROM PLgrupa ORDER BY PLgrupakods"

121:    Dim dbReader As System.Data.OleDb.OleDbDataReader = openCNN.ExecuteReader()


130:    While dbReader.Read()
140:        Combo1.Items.Add(CType(dbReader("PLgrupakods"), String) & " - " & CType(dbReader("PLgrupanosaukums"), String))
150:        Call Support.SetItemData(Combo1, Combo1.Items.Count - 1, dbReader("PLgrupaID"))

170:    End While


180:    dbReader.Close()

190:    openCNN.Dispose()


220:    Combo1.SelectedIndex = 0

9200:   Exit Sub
' Closes the reader if one was opened and disposes the command, then reports the error under a
' fixed procedure label.
ErrorHandler:

9220:   Cursor = System.Windows.Forms.Cursors.Default
        ' dbReader is declared at procedure scope, so it is Nothing when the failure came before
        ' ExecuteReader returned.
        If dbReader IsNot Nothing Then dbReader.Close()
        ' Disposes the command here because the normal-path Dispose call is skipped whenever the
        ' jump happens before it.
        openCNN.Dispose()
9230:   Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_KeyPress", Erl(), Err.Number, Err.Source, Err.Description)
9240:   Err.Clear()

    End Sub

End Class
