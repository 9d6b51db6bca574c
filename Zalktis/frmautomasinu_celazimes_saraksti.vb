''' <summary>
''' Automašīnu ceļazīmes: the car trip cards (table AC, through DatuIevade.AddAC) with their trips
''' (table ACdetala, through DatuIevade.AddACdetala). IGrid1 lists the cards; the fields below edit
''' the selected or a new card and IGrid2 its trips. The fuel at the end is the fuel at the start
''' plus the fuel received less the fuel used; the odometer at the end is the start plus the trips'
''' kilometres.
''' </summary>
Friend Class frmautomasinu_celazimes_saraksti

    ''' <summary>
    ''' ACID the next save writes to; -1 for a new card.
    ''' </summary>
    Friend ACID As Integer = -1

    ''' <summary>
    ''' The grid columns get the string keys "0" to "7", but ParaditSarakstu fills them by index, so
    ''' its indices follow the order the columns are added here. Jauna runs before ParaditSarakstu,
    ''' so the editor starts on an empty new card.
    ''' </summary>
    Private Sub frmautomasinu_celazimes_saraksti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("0", "ID", 40)
            IGrid1.Cols.Add("1", "Numurs", 80)
            IGrid1.Cols.Add("2", "No", 80)
            IGrid1.Cols.Add("3", "Līdz", 80)
            IGrid1.Cols.Add("4", "Vadītājs", 160)
            IGrid1.Cols.Add("5", "Automašīna", 120)
            IGrid1.Cols.Add("6", "Reģ.nr.", 70)
            IGrid1.Cols.Add("7", "Nobraukts, km", 90)
            IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.Cols("3").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            IGrid1.ReadOnly = True
            IGrid1.RowMode = True

            IGrid2.Cols.Add("Datums", "Datums", 90)
            IGrid2.Cols.Add("Marsruts", "Maršruts", 250)
            IGrid2.Cols.Add("Pamatojums", "Pamatojums", 250)
            IGrid2.Cols.Add("Km", "Km", 70)
            IGrid2.Cols("Datums").CellStyle.FormatString = "{0:dd.MM.yyyy}"
            ' Sagataves adds each template with its text as both the value and the display text,
            ' so the cell value stays a string whichever way it is filled. PārbaudītDatus and
            ' Saglabat read that string with CStr.
            IGrid2.Cols("Marsruts").CellStyle.DropDownControl = Sagataves("txtACdetalamarsruts")
            IGrid2.Cols("Marsruts").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue
            IGrid2.Cols("Pamatojums").CellStyle.DropDownControl = Sagataves("txtACdetalapamatojums")
            IGrid2.Cols("Pamatojums").CellStyle.TypeFlags = TenTec.Windows.iGridLib.iGCellTypeFlags.ComboPreferValue

            Combo1.DisplayMember = "UV"
            Combo1.ValueMember = "PersonalID"
            ' SelectedValue is a PersonalID. Saglabat passes it to AddAC with CInt, and
            ' uzstadijumi sets it from the card.
            Combo1.DataSource = DB.GetDarbiniekiAktivs(Me.Name)
            Jauna()
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("Form_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' A drop-down of the text templates saved under the key prefix (frmtekstusagatves).
    ''' </summary>
    Private Function Sagataves(prefikss As String) As TenTec.Windows.iGridLib.iGDropDownList
        ' Reads the keys prefikss & "0" up to prefikss & (Tekstu_Sagatves_Daudzums - 1). An empty
        ' or blank value is skipped, so gaps in the numbering leave no blank entries. For example,
        ' with 5 templates of which only keys 0 and 3 are set, the list has 2 items.
        Dim saraksts As New TenTec.Windows.iGridLib.iGDropDownList
        For i As Integer = 0 To Tekstu_Sagatves_Daudzums - 1
            ' Str(3) gives " 3" with a leading space for the sign, and Trim removes it so the key
            ' ends in "3".
            Dim teksts As String = Trim(DatuIegūšana.GetAtslega(prefikss & Trim(Str(i))))
            If teksts <> "" Then saraksts.Items.Add(teksts, teksts)
        Next
        saraksts.AutoWidth = True
        Return saraksts
    End Function

    Friend Sub ParaditSarakstu()
        IGrid1.Rows.Clear()
        Dim sql As String = "SELECT AC.ACID, Numurs, SDatums, BDatums, Name, Vards, Auto, AutoNr, (SELECT SUM(Km) FROM ACdetala WHERE ACdetala.ACID = AC.ACID) AS Km " &
                            "FROM AC, Personal WHERE AC.PersonalID = Personal.PersonalID ORDER BY SDatums, AC.ACID"
        For Each rinda As DataRow In DAL.GetDataTable(Me.Name, sql).Rows
            IGrid1.Rows.Add()
            Dim r As Integer = IGrid1.Rows.Count - 1
            ' Column 0 holds the ACID, which IGrid1_CellClick reads back to load the card.
            IGrid1.Cells(r, 0).Value = CInt(rinda("ACID"))
            IGrid1.Cells(r, 1).Value = CStr(rinda("Numurs"))
            IGrid1.Cells(r, 2).Value = CDate(rinda("SDatums"))
            IGrid1.Cells(r, 3).Value = CDate(rinda("BDatums"))
            IGrid1.Cells(r, 4).Value = CStr(rinda("Name")) & " " & CStr(rinda("Vards"))
            IGrid1.Cells(r, 5).Value = CStr(rinda("Auto"))
            IGrid1.Cells(r, 6).Value = CStr(rinda("AutoNr"))
            IGrid1.Cells(r, 7).Value = If(IsDBNull(rinda("Km")), 0D, CDec(rinda("Km")))
        Next
    End Sub

    ''' <summary>
    ''' ACID = -1 makes the next save insert a new card. The fuel and odometer fields get "0" so
    ''' their sums start from zero. Each Text assignment raises Lauki_Changed, but clearing IGrid2
    ''' raises no handler, hence the final Aprekinat.
    ''' </summary>
    Private Sub Jauna()
        ACID = -1
        For Each lauks As TextBox In New TextBox() {Text1, Text2, Text3, Text5, Text9}
            lauks.Text = ""
        Next
        For Each lauks As TextBox In New TextBox() {Text4, Text6, Text7, Text8}
            lauks.Text = "0"
        Next
        DateTimePicker1.Value = New Date(Date.Now.Year, Date.Now.Month, 1)
        DateTimePicker2.Value = Date.Now
        IGrid2.Rows.Clear()
        Aprekinat()
    End Sub

    ''' <summary>
    ''' Loads the card ID and its trips.
    ''' </summary>
    Friend Sub uzstadijumi(ByVal ID As Integer)
        Try
            ' When no card has this ID, the method leaves the form and ACID unchanged.
            Dim karte As DataTable = DAL.GetDataTable(Me.Name, "SELECT * FROM AC WHERE ACID = ?", New String() {"@ACID"}, New Object() {ID})
            If karte.Rows.Count = 0 Then Exit Sub
            Dim rinda As DataRow = karte.Rows(0)
            ' ACID is set only once the row is found, so the next save updates this card.
            ACID = ID
            Text1.Text = CStr(rinda("Numurs"))
            DateTimePicker1.Value = CDate(rinda("SDatums"))
            DateTimePicker2.Value = CDate(rinda("BDatums"))
            Combo1.SelectedValue = CInt(rinda("PersonalID"))
            Text2.Text = CStr(rinda("Auto"))
            Text3.Text = CStr(rinda("AutoNr"))
            ' "0.##" drops trailing zeros, for example 12345.50 becomes "12345.5". Each of these
            ' assignments already runs Aprekinat, while IGrid2 still holds the previous card's
            ' trips.
            Text4.Text = CDec(rinda("Sakumskm")).ToString("0.##")
            Text5.Text = CStr(rinda("Degviela"))
            Text6.Text = CDec(rinda("SDegviela")).ToString("0.##")
            Text7.Text = CDec(rinda("SanDegviela")).ToString("0.##")
            Text8.Text = CDec(rinda("IzlDegviela")).ToString("0.##")
            Text9.Text = CStr(rinda("Piezimes"))
            IGrid2.Rows.Clear()
            ' The trips load sorted by date, then by ACdetalaID, which is the order Saglabat wrote
            ' them in for trips on the same date.
            For Each brauciens As DataRow In DAL.GetDataTable(Me.Name, "SELECT * FROM ACdetala WHERE ACID = ? ORDER BY Datums, ACdetalaID", New String() {"@ACID"}, New Object() {ID}).Rows
                IGrid2.Rows.Add()
                Dim r As Integer = IGrid2.Rows.Count - 1
                IGrid2.Cells(r, "Datums").Value = CDate(brauciens("Datums"))
                IGrid2.Cells(r, "Marsruts").Value = CStr(brauciens("Marsruts"))
                IGrid2.Cells(r, "Pamatojums").Value = CStr(brauciens("Pamatojums"))
                IGrid2.Cells(r, "Km").Value = CDec(brauciens("Km"))
            Next
            ' This is the first total that matches both the loaded fields and the loaded trips.
            Aprekinat()
        Catch ex As Exception
            ErrorSystem.KludaEx("uzstadijumi; ACID=" & ID, ex)
        End Try
    End Sub

    Private Sub IGrid1_CellClick(sender As Object, e As TenTec.Windows.iGridLib.iGCellClickEventArgs) Handles IGrid1.CellClick
        ' A negative RowIndex is not a data row, so the click is ignored.
        If e.RowIndex < 0 Then Exit Sub
        uzstadijumi(CInt(IGrid1.Cells(e.RowIndex, 0).Value))
    End Sub

    ''' <summary>
    ''' Kilometres of the trips, the odometer at the end and the fuel at the end.
    ''' </summary>
    Friend Function Aprekinat() As Decimal()
        ' The total km is the sum of the Km cells, and the odometer at the end is Text4 plus that
        ' total. For example, a start of 10000 with trips of 120 and 35.5 gives km 155.5 and an
        ' end of 10155.5.
        Dim km As Decimal = 0
        For r As Integer = 0 To IGrid2.Rows.Count - 1
            km += Dažādi.CipObjToDec(IGrid2.Cells(r, "Km").Value)
        Next
        Dim beigukm As Decimal = Dažādi.CipObjToDec(Text4.Text) + km
        ' Fuel at the start plus fuel received less fuel used: for example 20 + 40 - 15 = 45.
        Dim beiguDegviela As Decimal = Dažādi.CipObjToDec(Text6.Text) + Dažādi.CipObjToDec(Text7.Text) - Dažādi.CipObjToDec(Text8.Text)
        Label13.Text = km.ToString("0.##")
        Label15.Text = beigukm.ToString("0.##")
        Label17.Text = beiguDegviela.ToString("0.##")
        ' The order of this array matters: Saglabat reads index 2 as the fuel at the end.
        Return New Decimal() {km, beigukm, beiguDegviela}
    End Function

    Private Sub Lauki_Changed(sender As Object, e As EventArgs) Handles Text4.TextChanged, Text6.TextChanged, Text7.TextChanged, Text8.TextChanged
        Aprekinat()
    End Sub

    Private Sub IGrid2_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
        Aprekinat()
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        IGrid2.Rows.Add()
        Dim r As Integer = IGrid2.Rows.Count - 1
        ' A new trip takes the date of the trip above it; the first trip takes the period start.
        ' Its Km of 0 adds nothing to the totals, but PārbaudītDatus refuses the card until the Km
        ' is edited.
        IGrid2.Cells(r, "Datums").Value = If(r > 0, IGrid2.Cells(r - 1, "Datums").Value, DateTimePicker1.Value.Date)
        IGrid2.Cells(r, "Marsruts").Value = ""
        IGrid2.Cells(r, "Pamatojums").Value = ""
        IGrid2.Cells(r, "Km").Value = 0D
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        ' CurRow is Nothing when the grid has no current row.
        If IsNothing(IGrid2.CurRow) Then Exit Sub
        IGrid2.Rows.RemoveAt(IGrid2.CurRow.Index)
        Aprekinat()
    End Sub

    ''' <summary>
    ''' What stops the card from being saved, in the words shown to the user; "" when it may be.
    ''' </summary>
    Friend Function PārbaudītDatus() As String
        ' The checks run in this order and only the first failure is returned. Trip rows are
        ' numbered from 1 in the messages.
        If Trim(Text1.Text) = "" Then Return "Nav ievadīts ceļazīmes numurs!"
        If Combo1.SelectedIndex = -1 Then Return "Nav izvēlēts transportlīdzekļa vadītājs! Darbiniekus ievada klientu sarakstā."
        If Trim(Text3.Text) = "" Then Return "Nav ievadīts automašīnas reģistrācijas numurs!"
        If DateTimePicker1.Value.Date > DateTimePicker2.Value.Date Then Return "Perioda sākuma datums ir vēlāks par beigu datumu!"
        For r As Integer = 0 To IGrid2.Rows.Count - 1
            Dim datums As Object = IGrid2.Cells(r, "Datums").Value
            ' IsDate comes before CDate so an empty or non-date cell gives a message instead of an
            ' exception. Comparing only .Date ignores the time that Jauna leaves in
            ' DateTimePicker2, so trips on the end day are accepted.
            If Not IsDate(datums) OrElse CDate(datums).Date < DateTimePicker1.Value.Date OrElse CDate(datums).Date > DateTimePicker2.Value.Date Then
                Return "Brauciena rindā " & (r + 1) & " datums nav ceļazīmes periodā!"
            End If
            ' Trim turns a Nothing cell value into "", so an empty route fails this check.
            If Trim(CStr(IGrid2.Cells(r, "Marsruts").Value)) = "" Then Return "Brauciena rindā " & (r + 1) & " nav ievadīts maršruts!"
            If Dažādi.CipObjToDec(IGrid2.Cells(r, "Km").Value) <= 0 Then Return "Brauciena rindā " & (r + 1) & " nav ievadīti kilometri!"
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Saves the card and its trips (the old trips are deleted and written again) and returns the
    ''' ACID, or -1 when refused or not written.
    ''' </summary>
    Friend Function Saglabat() As Integer
        ' When a check fails, nothing is written and -1 is returned.
        Dim kļūda As String = PārbaudītDatus()
        If kļūda <> "" Then
            MessageBox.Show(kļūda, "Neiespējama saglabāšana datu bāzē", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If
        ' The totals are computed again so the fuel at the end stored with the card matches the
        ' current fields.
        Dim summas As Decimal() = Aprekinat()
        Dim ID As Integer = DatuIevade.AddAC(ACID, DateTimePicker1.Value, DateTimePicker2.Value, Text1.Text.Trim, CInt(Combo1.SelectedValue), Text2.Text.Trim, Text3.Text.Trim,
                                            Dažādi.CipObjToDec(Text4.Text), Text5.Text.Trim, Dažādi.CipObjToDec(Text6.Text), summas(2), Dažādi.CipObjToDec(Text7.Text),
                                            Dažādi.CipObjToDec(Text8.Text), Text9.Text.Trim)
        ' When AddAC returns -1, the trips are left untouched.
        If ID = -1 Then Return -1
        ' All of the card's trips are deleted and each grid row is inserted again with -1, so
        ' every save gives the trips new ACdetalaID values in grid order.
        DAL.CRUD(Me.Name, "DELETE FROM ACdetala WHERE ACID = ?", New String() {"@ACID"}, New Object() {ID})
        For r As Integer = 0 To IGrid2.Rows.Count - 1
            DatuIevade.AddACdetala(-1, ID, CDate(IGrid2.Cells(r, "Datums").Value), CStr(IGrid2.Cells(r, "Marsruts").Value), CStr(IGrid2.Cells(r, "Pamatojums").Value),
                                   Dažādi.CipObjToDec(IGrid2.Cells(r, "Km").Value))
        Next
        ' Keeping the returned ID makes the next save update this card rather than insert another
        ' one.
        ACID = ID
        ParaditSarakstu()
        Return ID
    End Function

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Jauna()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' The result is not used here; a refusal has already been shown to the user by Saglabat.
        Saglabat()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            ' A card that has not been saved yet has nothing to delete.
            If ACID = -1 Then Exit Sub
            If MessageBox.Show("Dzēst ceļazīmi Nr. " & Text1.Text & " ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' The trips are deleted before the card, so no ACdetala rows remain under the deleted
            ' ACID.
            DAL.CRUD(Me.Name, "DELETE FROM ACdetala WHERE ACID = ?", New String() {"@ACID"}, New Object() {ACID})
            DAL.CRUD(Me.Name, "DELETE FROM AC WHERE ACID = ?", New String() {"@ACID"}, New Object() {ACID})
            Jauna()
            ParaditSarakstu()
        Catch ex As Exception
            ErrorSystem.KludaEx("ToolStripButton3_Click", ex)
        End Try
    End Sub

End Class
