Imports System.Windows.Forms
Imports TenTec.Windows.iGridLib

''' <summary>
''' The program's grids as its windows use them, typed into as a user types: the balance sheet
''' (frmpar02v2), whose BeforeCommitEdit rounds what is typed and whose totals follow each edit; the
''' invoice window (Frmrekins), whose account cells take a number chosen in a list by its text; and
''' the invoice list (frmreksaraksti), whose footer sums the invoices shown.
''' </summary>
<Collection("Database")>
Public Class GridTests
    Inherits CompanyDatabase
    Implements IDisposable

    Private ReadOnly Klients As Integer
    Private ReadOnly Ziņas As New Dialogi()
    Private Shared ReadOnly Datums As New Date(2024, 5, 14)

    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    Public Sub New()
        OpenMainWindow()
        Sistēmdati.BilancesValuta = "EUR"
        Sistēmdati.BilancesValutaKods = "EUR"
        DatuIevade.SetAtslega("Company", "SIA Zalktis tests")
        DatuIevade.SetAtslega("PVNlikme", "21")
        DatuIevade.SetAtslega("PVNLikmjuSkaits", "1")
        DatuIevade.SetAtslega("PVNLikmes1", "21")
        DatuIevade.SetAtslega("frmpzpar-izejppr-debkopej", "2310")
        DatuIevade.SetAtslega("frmpzpar-izejppr-kredienem", "6110")
        DatuIevade.SetAtslega("frmpzpar-izejppr-kredatlaide", "6110")
        DatuIevade.SetAtslega("frmpzpar-izejppr-kredpvn21", "5721")
        DatuIevade.AddPersonal(-1, "SIA Zalktis tests", "Rīga", "Brīvības 1", "", "", "", "", "", "40000000001", "", "", 2, 0, "", "", 0, "", "LV-1050", 0, "", "", 1, 0, 0)
        For Each konts In {({"2310", "Pircēju parādi"}), ({"2390", "Citi debitori"}), ({"6110", "Ieņēmumi no pakalpojumiem"}), ({"6120", "Ieņēmumi no precēm"}), ({"5721", "PVN"})}
            DatuIevade.AddAccount(konts(0), konts(1), "EUR", 1, 0, "", "", 0, 0, 1)
        Next
        Klients = DatuIevade.AddPersonal(-1, "SIA Pircējs", "Rīga", "Iela 1", "", "", "", "", "", "40001234567", "LV40001234567", "", 0, 0, "", "", 0, "", "LV-1001", 0, "", "", 1, 0, 0)
    End Sub

    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot Formas.frmMain).ToList()
            f.Close()
            f.Dispose()
        Next
        Formas.frmMain = Nothing
        Ziņas.Dispose()
        MyBase.Dispose()
    End Sub

    ''' <summary>Shows a window inside the main window, as the menu does.</summary>
    Private Shared Function Atvērt(Of T As Form)(forma As T) As T
        Zalktis_Citi.Dažādi.ParaditF(forma)
        Application.DoEvents()
        Return forma
    End Function

    ''' <summary>
    ''' Types text into a cell as a user does: the cell is made current, each key goes to the grid
    ''' (the first one starts the edit, unless RequestEdit refuses it) or into the edit box it
    ''' opened, and Enter commits.
    ''' </summary>
    Private Shared Sub Rakstīt(režģis As iGrid, rinda As Object, kolonna As Object, teksts As String)
        režģis.SetCurCell(rinda, kolonna)
        Dim skats = režģis.Controls.OfType(Of DataGridView)().Single()
        Dim lodziņš = režģis.Controls.OfType(Of TextBox)().Single()
        For Each burts In teksts
            If lodziņš.Visible Then
                lodziņš.AppendText(burts)
            Else
                GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(skats, {New KeyPressEventArgs(burts)})
            End If
        Next
        režģis.CommitEditCurCell()
        Application.DoEvents()
    End Sub

    ''' <summary>A number as the user types it (the current culture's decimal separator).</summary>
    Private Shared Function Skaitlis(d As Decimal) As String
        Return d.ToString(Globalization.CultureInfo.CurrentCulture)
    End Function

    Private Shared Function Summa(d As Decimal) As String
        Return d.ToString("0.00")
    End Function

    ''' <summary>
    ''' A sales invoice typed into the invoice window: a goods line for each (name, quantity, price),
    ''' then saved; returns the window, still open.
    ''' </summary>
    Private Function Rēķins(numurs As String, ParamArray rindas As String()()) As Frmrekins
        Dim f = Atvērt(New Frmrekins())
        f.DateTimePicker1.Value = Datums
        f.tb_DocNr.Text = numurs
        f.cbx_Klients.SelectedValue = Klients
        f.IGrid1.Rows.Clear()
        For Each r In rindas
            f.Command2.PerformClick()
            Dim i = f.IGrid1.Rows.Count - 1
            Rakstīt(f.IGrid1, i, "Nosaukums", r(0))
            Rakstīt(f.IGrid1, i, "Daudzums", r(1))
            Rakstīt(f.IGrid1, i, "Cena", r(2))
        Next
        Return f
    End Function

    <Fact>
    Public Sub BalanceSheetAmountTypedIntoACellIsRoundedAndCarriedIntoTheTotals()
        Dim f = Atvērt(Formas.frmpar02v2)
        Dim r = f.IGrid1
        Assert.Equal({"N", "Aktīvi/Pasīvi", "Piez. Nr.", "Pārskata gada beigās", "Pārskata gada sākumā"}, r.Cols.Cast(Of iGCol).Select(Function(c) c.Text))

        ' "Attīstības izmaksas" at the year's end: BeforeCommitEdit commits the typed text rounded.
        Rakstīt(r, 2, "B", Skaitlis(1234.567D))
        Assert.Equal(1234.57D, Assert.IsType(Of Decimal)(r.Cells(2, 3).Value))
        Assert.Equal(Summa(1234.57D), r.Cells(2, "B").Text)
        Assert.Equal(Summa(1234.57D), r.Cells(7, "B").Text)
        Assert.Equal(Summa(1234.57D), r.Cells(64, 3).Text)
        Assert.Equal("-", r.Cells(7, "S").Text)
        Assert.StartsWith("Periodā beigās   aktīvu-pasīvu starpība: " & Summa(1234.57D), f.Label3.Text)

        ' Text that is no number commits as 0, and the totals stay.
        Rakstīt(r, 3, "B", "abc")
        Assert.Equal(0, r.Cells(3, "B").Value)
        Assert.Equal("-", r.Cells(3, 3).Text)
        Assert.Equal(Summa(1234.57D), r.Cells(64, "B").Text)

        ' The item names refuse edits.
        Rakstīt(r, 2, 1, "X")
        Assert.Equal("Attīstības izmaksas", r.Cells(2, "2").Value)

        ' Rounded amounts (the box ticked as a click ticks it): whole numbers.
        f.Check2.CheckState = CheckState.Checked
        Assert.Equal("1235", r.Cells(64, "B").Text)
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub InvoiceLineAccountsChosenByTheirTextAreSavedAsTheirNumbers()
        Dim f = Rēķins("R-1", {"Pakalpojums", "2", "50"})
        Dim r = f.IGrid1
        ' Typing the start of an account picks the first account of the list that begins so.
        Rakstīt(r, 0, "Debets", "239")
        Rakstīt(r, 0, r.Cols("Kredits").Index, "612")
        Assert.Equal("2390", r.Cells(0, "Debets").Value)
        Assert.Equal("2390 - Citi debitori", r.Cells(0, "Debets").Text)
        Assert.Equal("6120 - Ieņēmumi no precēm", r.Cells(0, "Kredits").Text)
        Assert.Equal(100D, CDec(r.Cells(0, "Summa").Value))
        f.btn_Save.PerformClick()
        Assert.Empty(Ziņas.Teksti)
        Assert.Equal(1, CInt(DAL.SelectScalar("tests", "SELECT COUNT(*) FROM Hronokont WHERE Tips = 1 AND DKonts = '2390' AND KKonts = '6120' AND SummaLVL = 100")))
    End Sub

    <Fact>
    Public Sub InvoiceListFooterSumsTheInvoicesShown()
        Rēķins("R-1", {"Pakalpojums", "2", "50"}, {"Konsultācija", "1", "30"}).btn_Save.PerformClick()
        Rēķins("R-2", {"Pakalpojums", "1", "20"}).btn_Save.PerformClick()
        Dim s = Atvērt(New frmreksaraksti())
        s.DateTimePicker1.Value = Datums.AddDays(-1)
        s.DateTimePicker2.Value = Datums.AddDays(1)
        s.Command4.PerformClick()
        Dim r = s.igr_InvoiceTable
        Assert.Equal(2, r.Rows.Count)
        Assert.Equal(Datums.ToString("dd.MM.yyyy"), r.Cells(0, "3").Text)
        ' 130.00 + 20.00 net, 27.30 + 4.20 VAT.
        Assert.Equal(150D, CDec(r.Footer.Cells.Item(0, "8").Value))
        Assert.Equal(31.5D, CDec(r.Footer.Cells.Item(0, r.Cols("9").Index).Value))
        Assert.Equal(181.5D, CDec(r.Footer.Cells.Item(0, "10").Value))
        Assert.Contains(Summa(24.2D), {r.Cells(0, "10").Text, r.Cells(1, "10").Text})
        Assert.Empty(Ziņas.Teksti)
    End Sub

    <Fact>
    Public Sub VatReturnLinesInBoldAreDrawn()
        ' The declaration window gives its total lines the grid's font in bold (New Font(IGridPVN.Font,
        ' FontStyle.Bold)); the grid takes the main window's font. Line 40's amount must be drawn.
        Dim f = Atvērt(Formas.VatReportForm)
        Dim skats = f.IGridPVN.Controls.OfType(Of DataGridView)().Single()
        Dim šūna = skats.GetCellDisplayRectangle(2, f.IGridPVN.Rows("40").Index, False)
        Dim tumši = 0
        Using attēls As New Drawing.Bitmap(skats.Width, skats.Height)
            skats.DrawToBitmap(attēls, New Drawing.Rectangle(0, 0, skats.Width, skats.Height))
            For x = šūna.Left + 2 To šūna.Right - 3
                For y = šūna.Top + 2 To šūna.Bottom - 3
                    Dim c = attēls.GetPixel(x, y)
                    If CInt(c.R) + c.G + c.B < 300 Then tumši += 1
                Next
            Next
        End Using
        Assert.Equal("0.00", f.IGridPVN.Cells("40", 2).Text)
        Assert.True(tumši > 0, "line 40's amount is not drawn")
    End Sub

End Class
