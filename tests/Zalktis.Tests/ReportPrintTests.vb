Imports System.Windows.Forms

''' <summary>
''' A section report run from its window and shown in the preview, through the report engine
''' stand-in: the goods movements by account (frmpz04, printed by arpz04), whose grid the test fills
''' as the window's own fill does (columns 0 to 13, ordered by the account in column 2). arpz04
''' groups on the account with subtotals, ends with totals and the count of lines, and numbers its
''' pages "N, kopā M". The preview's pages are read as the viewer gets them.
''' </summary>
<Collection("Database")>
Public Class ReportPrintTests
    Inherits CompanyDatabase
    Implements IDisposable

    Private Shared ReadOnly Property Formas As Global.Zalktis.My.MyProject.MyForms
        Get
            Return Global.Zalktis.My.MyProject.Forms
        End Get
    End Property

    Public Sub New()
        Sistēmdati.BilancesValuta = "EUR"
        DatuIevade.SetAtslega("Company", "SIA Zalktis tests")
    End Sub

    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Formas.frmMain = Nothing
        Formas.frmpz04 = Nothing
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Opens frmpz04, puts the lines in its grid as its fill does (account, document number,
    ''' received quantity and sum, issued quantity and sum) and prints; returns each preview page's texts.
    ''' </summary>
    Private Shared Function Drukāt(ParamArray rindas As Object()()) As List(Of List(Of String))
        Dim f = Formas.frmpz04
        f.Show()
        Application.DoEvents()
        f.IGrid1.Rows.Clear()
        For Each r In rindas
            Dim n As Integer = f.IGrid1.Rows.Add().Index
            Dim rinda As Object() = {n + 1, n + 1, r(0), New Date(2024, 4, 2), "Jā", r(1), "SIA Klients", "P1", "Galds", 5D, r(2), r(3), r(4), r(5)}
            For k As Integer = 0 To 13
                f.IGrid1.Cells(n, k).Value = rinda(k)
            Next
        Next
        f.Command2.PerformClick()
        Dim skats = Formas.frmMain.MdiChildren.OfType(Of frmpirmsdruka)().Last()
        Assert.Equal("Pirmsdrukas skats - Preču kustības pārskats pa kontiem", skats.Text)
        Return skats.Viewer1.Document.Pages.Select(Function(p) p.Items.OfType(Of GrapeCity.ActiveReports.Document.Section.TextItem)().Select(Function(t) t.Text).ToList()).ToList()
    End Function

    ''' <summary>The amounts printed after a caption, such as a group's or the report's totals.</summary>
    Private Shared Function Aiz(teksti As List(Of String), no As Integer, skaits As Integer) As Decimal()
        Return teksti.Skip(no + 1).Take(skaits).Select(Function(t) Decimal.Parse(t, Globalization.CultureInfo.CurrentCulture)).ToArray()
    End Function

    <Fact>
    Public Sub MovementsPrintInOrderWithAccountSubtotalsTotalsAndLineCount()
        Dim lapas = Drukāt({"2110", "D-01", 10D, 50D, 0D, 0D},
                           {"2110", "D-02", 0D, 0D, 4D, 20D},
                           {"2110", "D-03", 2D, 10.5D, 0D, 0D},
                           {"2120", "D-04", 4D, 20D, 0D, 0D},
                           {"2120", "D-05", 0D, 0D, 1D, 5.25D})
        Assert.Single(lapas)
        Dim teksti = lapas(0)
        Assert.Equal({"D-01", "D-02", "D-03", "D-04", "D-05"}, teksti.Where(Function(t) t.StartsWith("D-")))

        ' Each account opens its group and closes it with the account's own sums.
        Dim grupas = teksti.Select(Function(t, i) i).Where(Function(i) teksti(i) = "Konts:").ToList()
        Assert.Equal({"2110", "2120"}, grupas.Select(Function(i) teksti(i + 1)))
        Dim kopā = teksti.Select(Function(t, i) i).Where(Function(i) teksti(i) = "Kopā pa kontu:").ToList()
        Assert.Equal(2, kopā.Count)
        Assert.True(teksti.IndexOf("D-03") < kopā(0) AndAlso kopā(0) < teksti.IndexOf("D-04"))
        Assert.Equal("2110", teksti(kopā(0) + 1))
        Assert.Equal({12D, 60.5D, 4D, 20D}, Aiz(teksti, kopā(0) + 1, 4))
        Assert.Equal("2120", teksti(kopā(1) + 1))
        Assert.Equal({4D, 20D, 1D, 5.25D}, Aiz(teksti, kopā(1) + 1, 4))

        ' The report footer counts the lines and sums them all.
        Dim beigas = teksti.IndexOf("Ierakstu daudzums:")
        Assert.True(beigas > kopā(1))
        Assert.Equal({5D, 16D, 80.5D, 5D, 25.25D}, Aiz(teksti, beigas, 5))
    End Sub

    <Fact>
    Public Sub LongListIsNumberedPageNOfM()
        Dim rindas = Enumerable.Range(1, 90).Select(Function(i) New Object() {"2110", "D-" & i.ToString("000"), 1D, 5D, 0D, 0D}).ToArray()
        Dim lapas = Drukāt(rindas)
        Assert.True(lapas.Count > 1)
        For n As Integer = 1 To lapas.Count
            Dim teksti = lapas(n - 1)
            Dim kopā = teksti.IndexOf(",kopā:")
            Assert.Equal("Lpp.", teksti(kopā - 1))
            Assert.Equal(CStr(n), teksti(kopā - 2))
            Assert.Equal(CStr(lapas.Count), teksti(kopā + 1))
        Next
        ' Every line is printed once, in order, across the pages; the account heads only the first.
        Assert.Equal(rindas.Select(Function(r) CStr(r(1))), lapas.SelectMany(Function(t) t).Where(Function(t) t.StartsWith("D-")))
        Assert.Equal(1, lapas.SelectMany(Function(t) t).Count(Function(t) t = "Konts:"))
        Dim pēdējā = lapas.Last()
        Assert.Equal({90D, 90D, 450D}, Aiz(pēdējā, pēdējā.IndexOf("Ierakstu daudzums:"), 3))
    End Sub

    <Fact>
    Public Sub EmptySelectionStillPrintsItsHeadings()
        Dim lapas = Drukāt()
        Assert.Single(lapas)
        Dim teksti = lapas(0)
        Assert.Contains("Preču kustības pārskats pa kontiem", teksti)
        Assert.Contains("Dok. numurs", teksti)
        Assert.Contains("SIA Zalktis tests", teksti)
        Assert.DoesNotContain("Konts:", teksti)
        Assert.Equal({0D}, Aiz(teksti, teksti.IndexOf("Ierakstu daudzums:"), 1))
        Assert.Equal("1", teksti(teksti.IndexOf(",kopā:") + 1))
    End Sub

End Class
