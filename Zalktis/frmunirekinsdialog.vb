' The payment links window of the universal invoice (frmunirekins' "Apmaksa" button hands it the saved
' invoice's HronoID in Tag): it lists the payments linked to the invoice (the Piesaiste rows that
' arunirekinsArApmaksu prints) and links another entry of the invoice's client through
' DatuIevade.AddPiesaiste, which nothing else calls.
Friend Class frmunirekinsdialog

    ''' <summary>The invoice's HronoID, from Tag; -1 when the invoice was not saved.</summary>
    Private RēķinaID As Integer = -1

    Private Sub frmunirekinsdialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            RēķinaID = CInt(Tag)
            IGrid1.Cols.Add("Datums", "Datums", 80)
            IGrid1.Cols.Add("Dokuments", "Dokuments", 200)
            IGrid1.Cols.Add("Summa", "Summa", 90)
            IGrid1.Cols.Add("RaditIzdruka", "Rādīt izdrukā", 90)
            IGrid2.Cols.Add("Datums", "Datums", 80)
            IGrid2.Cols.Add("Dokuments", "Dokuments", 200)
            IGrid2.Cols.Add("Summa", "Summa", 90)
            CType(IGrid1.Cols("Summa").CellStyle, TenTec.Windows.iGridLib.iGStyleBase).FormatString = "{0:0.00}"
            CType(IGrid2.Cols("Summa").CellStyle, TenTec.Windows.iGridLib.iGStyleBase).FormatString = "{0:0.00}"
            IGrid1.ReadOnly = True
            IGrid2.ReadOnly = True
            Parādīt()
        Catch ex As Exception
            ErrorSystem.KludaEx(Me.Name & " Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills both lists. The entries offered for linking are the client's general entries and cash
    ''' and bank orders (Hrono.Tips 0, 2 to 5) other than the invoice itself, each with the sum of
    ''' its lines.
    ''' </summary>
    Private Sub Parādīt()
        IGrid1.Rows.Clear()
        IGrid2.Rows.Clear()
        If RēķinaID = -1 Then
            Label1.Text = "Rēķins nav iegrāmatots."
            btn_Piesaistit.Enabled = False
            Exit Sub
        End If
        Dim Rēķins As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT Datums, DocName, Rezerve1, DocNr, PersonalID FROM Hrono WHERE HronoID = ?", {"@HronoID"}, {RēķinaID})
        If Rēķins.Rows.Count = 0 Then Exit Sub
        Label1.Text = "Rēķins " & Convert.ToString(Rēķins.Rows(0)("DocName")) & " " & Convert.ToString(Rēķins.Rows(0)("Rezerve1")) & " " & Convert.ToString(Rēķins.Rows(0)("DocNr")) & ", " & CDate(Rēķins.Rows(0)("Datums")).ToString("dd.MM.yyyy")

        Dim Piesaistes As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT PiesaisteID, Datums, DocName, Rezerve1, DocNr, PiesaisteSumma, RaditIzdruka FROM Hrono, Piesaiste WHERE HronoID = PayHronoID AND InvoiceHronoID = ? ORDER BY Datums", {"@InvoiceHronoID"}, {RēķinaID})
        For Each r As DataRow In Piesaistes.Rows
            IGrid1.Rows.Add()
            IGrid1.Rows(IGrid1.Rows.Count - 1).Tag = CInt(r("PiesaisteID"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "Datums").Value = CDate(r("Datums")).ToString("dd.MM.yyyy")
            IGrid1.Cells(IGrid1.Rows.Count - 1, "Dokuments").Value = Convert.ToString(r("DocName")) & " " & Convert.ToString(r("Rezerve1")) & " " & Convert.ToString(r("DocNr"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "Summa").Value = CDec(r("PiesaisteSumma"))
            IGrid1.Cells(IGrid1.Rows.Count - 1, "RaditIzdruka").Value = If(CInt(r("RaditIzdruka")) = 1, "jā", "nē")
        Next

        Dim Maksājumi As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name, "SELECT Hrono.HronoID, Datums, DocName, Hrono.Rezerve1, DocNr, SUM(Summa) AS Kopsumma FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.PersonalID = ? AND Hrono.HronoID <> ? AND Hrono.Tips IN (0, 2, 3, 4, 5) GROUP BY Hrono.HronoID, Datums, DocName, Hrono.Rezerve1, DocNr ORDER BY Datums", {"@PersonalID", "@HronoID"}, {CInt(Rēķins.Rows(0)("PersonalID")), RēķinaID})
        For Each r As DataRow In Maksājumi.Rows
            IGrid2.Rows.Add()
            IGrid2.Rows(IGrid2.Rows.Count - 1).Tag = CInt(r("HronoID"))
            IGrid2.Cells(IGrid2.Rows.Count - 1, "Datums").Value = CDate(r("Datums")).ToString("dd.MM.yyyy")
            IGrid2.Cells(IGrid2.Rows.Count - 1, "Dokuments").Value = Convert.ToString(r("DocName")) & " " & Convert.ToString(r("Rezerve1")) & " " & Convert.ToString(r("DocNr"))
            IGrid2.Cells(IGrid2.Rows.Count - 1, "Summa").Value = CDec(r("Kopsumma"))
        Next
        IGrid2_CurCellChanged(IGrid2, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A chosen payment's sum is offered as the amount to link (also for the row the filled list
    ''' starts on).
    ''' </summary>
    Private Sub IGrid2_CurCellChanged(sender As Object, e As EventArgs) Handles IGrid2.CurCellChanged
        If Not IsNothing(IGrid2.CurRow) Then txt_Summa.Text = CDec(IGrid2.Cells(IGrid2.CurRow.Index, "Summa").Value).ToString("0.00")
    End Sub

    ''' <summary>
    ''' Links the chosen entry to the invoice with the amount typed. No entry chosen or an amount
    ''' that is not a number is refused with a message and nothing is written.
    ''' </summary>
    Private Sub btn_Piesaistit_Click(sender As Object, e As EventArgs) Handles btn_Piesaistit.Click
        Try
            If IsNothing(IGrid2.CurRow) Then
                MessageBox.Show("Nav izvēlēts maksājuma dokuments!", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Not IsNumeric(txt_Summa.Text) Then
                MessageBox.Show("Nav ievadīta piesaistāmā summa!", Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            DatuIevade.AddPiesaiste(-1, CInt(IGrid2.Rows(IGrid2.CurRow.Index).Tag), RēķinaID, Dažādi.CipTxtToDec(txt_Summa.Text), If(chk_RaditIzdruka.Checked, 1, 0), Date.Now, Sistēmdati.LietID)
            Parādīt()
        Catch ex As Exception
            ErrorSystem.KludaEx(Me.Name & " btn_Piesaistit_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
