' Loads one row from the AlgaGramatina table, or starts a blank entry, so that its "No" and "līdz"
' dates can be edited and then saved. Load takes the record ID from
' frmdarbinieks.IGridAlgaNodGramatina.Tag and the person ID from frmdarbinieks.KlientsID. The menu
' click checks the dates against each other and against blocked periods before calling saglabat.
' saglabat writes the record through AddAlgaGramatina, refreshes frmdarbinieks and closes the
' form.
Imports Msg
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_DB

Friend Class frmAlgaNodGramatinaJauns
    ''' <summary>
    ''' True when Load finds no row for the ID. It picks "jaunu" or "labotu" in the messages and
    ''' skips the check on the old "No" date.
    ''' </summary>
    Private JaunaStatusaIevade As Boolean = False
    Private AlgaNodGramatinaID As Integer
    Private PersonalID As Integer
    ''' <summary>
    ''' Reset at the start of every save and set only after AddAlgaGramatina returns, so an error
    ''' leaves it False.
    ''' </summary>
    Private IrSaglabats As Boolean = False

    ''' <summary>
    ''' An unchecked "līdz" picker is stored as 1 Jan 9999, which Load turns back into an unchecked
    ''' picker. Any error jumps to Err_ and is logged through Kluda with the Erl label.
    ''' </summary>
    Sub saglabat()
10:     On Error GoTo Err_
        IrSaglabats = False
        Dim No As DateTime = DateTimePickerNo.Value
        Dim Lidz As DateTime

        If DateTimePickerLidz.Checked Then
            Lidz = DateTimePickerLidz.Value
        Else
            Lidz = #1/1/9999#
        End If

140:    Zalktis_DB.DatuIevade.AddAlgaGramatina(AlgaNodGramatinaID, PersonalID, No, Lidz)
        ' If the database call raises an error, control goes to Err_ before this line, so the
        ' caller does not close the form.
        IrSaglabats = True

150:    frmdarbinieks.paradit()

200:    Me.Close()
9999:   Exit Sub
Err_:
10020:  Kluda(Me.Name, "Sub Saglabat", Erl(), Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub

    ''' <summary>
    ''' A matching row means the existing record is edited. With no row, the form defaults to a new
    ''' entry for the person selected in frmdarbinieks.List1.
    ''' </summary>
    Private Sub frmAlgaNodGramatinaJauns_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo Err_
20:     Dim data As DataTable = New DataTable()
140:    AlgaNodGramatinaID = CInt(frmdarbinieks.IGridAlgaNodGramatina.Tag)
150:    PersonalID = frmdarbinieks.KlientsID

1100:   data = GetDataTable(Me.Name & ".frmAlgaNodGramatinaJauns_Load",
                            "SELECT * FROM AlgaGramatina WHERE AlgaGramatinaID = " & AlgaNodGramatinaID)

1110:   If data.Rows.Count > 0 Then
            JaunaStatusaIevade = False
            DateTimePickerNo.Value = data.Rows(0).Item("DatumsNo")
            ' Keeps the stored "No" date so the click handler can refuse edits to a record that
            ' already lies in a blocked period.
            DateTimePickerNo.Tag = CDate(data.Rows(0).Item("DatumsNo"))
            ' Year 9999 marks an open end, so the picker is unchecked and only shows today.
            If CDate(data.Rows(0).Item("DatumsLidz")).Year = 9999 Then
                DateTimePickerLidz.Value = Now()
                DateTimePickerLidz.Checked = False
            Else
                DateTimePickerLidz.Value = data.Rows(0).Item("DatumsLidz")
                DateTimePickerLidz.Checked = True
            End If
        Else
            JaunaStatusaIevade = True
            Me.Text = "Jauna ziņa apr iesniegto algas nodokļa grāmatiņu darbiniekam " & frmdarbinieks.List1.SelectedItem.ToString
            ' For example, 17 March gives 1 March of the same year.
            DateTimePickerNo.Value = New Date(Now.Year, Now.Month, 1)
            DateTimePickerNo.Tag = DateTimePickerNo.Value
            DateTimePickerLidz.Value = Now()
            DateTimePickerLidz.Checked = False
        End If

        data.Dispose()

9999:   Exit Sub
Err_:
10020:  Kluda(Me.Name, "frmAlgaNodGramatinaJauns_Load", Erl(), Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()
    End Sub

    ''' <summary>
    ''' The dates are compared as yyyyMMdd integers, so the time of day is ignored: 20240305 &gt;
    ''' 20240301 is rejected, while equal days pass. The "līdz" checks apply only when that picker
    ''' is checked. Each failed check shows a message and leaves without saving.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
10:     On Error GoTo Err_

        ' pārbaudu vai datums "no" nav lielāks par datumu "līdz"
        If CInt(DateTimePickerNo.Value.ToString("yyyyMMdd")) > CInt(DateTimePickerLidz.Value.ToString("yyyyMMdd")) And DateTimePickerLidz.Checked Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datums 'No' nevar būt lielāks par datumu 'līdz'" & Environment.NewLine &
                             "Mēginiet vēlreiz pareizi ievadīt šos datumus!", DMsg.MsgButtons.Ok, DMsg.MsgIcons.Hand, "")
            Exit Sub
        End If

        ' pārbaudu vai jaunais datums "No" neiekļaujas bloķētā laika intervālā
        If DatuPārbaude.IrBloketsDatums(DateTimePickerNo.Value) Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datums 'No' iekļaujas bloķētā laika periodā un nevar saglabāt kā " & IIf(JaunaStatusaIevade, "jaunu", "labotu") & " ierakstu datubāzē!" & Environment.NewLine &
                             "Mēginiet vēlreiz pareizi ievadīt šos datumus vai mainīt bloķēšanas periodu!", DMsg.MsgButtons.Ok, DMsg.MsgIcons.Hand, "")
            Exit Sub
        End If

        ' pārbaude vai bijušais datums "No" neiekļaujas bloķētā laika intervālā
        If Not JaunaStatusaIevade And DatuPārbaude.IrBloketsDatums(DateTimePickerNo.Tag) Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datuma bijusī vērtība 'No' iekļaujas bloķētā laika periodā un nevar izmainīt esošo ierakstu datubāzē!", DMsg.MsgButtons.Ok, DMsg.MsgIcons.Hand, "")
            Exit Sub
        End If

        ' pārbaudu vai jaunais datums "līdz" neiekļaujas bloķētā laika intervālā
        If DatuPārbaude.IrBloketsDatums(DateTimePickerLidz.Value) And DateTimePickerLidz.Checked Then
            DMsg.ShowMessage(Dažādi.ZalktisVersija(), "Datums 'līdz' iekļaujas bloķētā laika periodā un nevar saglabāt kā " & IIf(JaunaStatusaIevade, "jaunu", "labotu") & " ierakstu datubāzē!" & Environment.NewLine &
                             "Mēginiet vēlreiz pareizi ievadīt šos datumus vai mainīt bloķēšanas periodu!", DMsg.MsgButtons.Ok, DMsg.MsgIcons.Hand, "")
            Exit Sub
        End If

520:    saglabat()

530:    If IrSaglabats Then Me.Close()

9999:   Exit Sub
' Logs the failing Erl label via Kluda and clears the error, so the form stays open.
Err_:
10020:  Kluda(Me.Name, "ToolStripMenuItem1_Click", Erl(), Err.Number, Err.Source, Err.Description)
10030:  Err.Clear()

    End Sub
End Class
