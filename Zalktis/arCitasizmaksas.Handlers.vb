' Fills a section report from the rows of the IGrid1 grid on frmCitasIzmaksas instead of from a
' bound data source. DataInitialize fills header labels from keyed lookups and the form's two
' combo boxes, then declares twenty unbound fields by name. FetchData is called repeatedly,
' copying one grid row into those fields per call until it passes the last row. Every handler uses
' numbered lines with On Error GoTo, so a failure is logged through ErrorSystem.Kluda with the
' last numbered line reached (Erl).
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Zalktis.Zalktis_Citi

Partial Public Class arCitasizmaksas
    Inherits SectionReport

    ''' <summary>
    ''' None of these controls is read or set by the handlers below.
    ''' </summary>
    Private WithEvents TextBox9 As TextBox
    Private WithEvents TextBox10 As TextBox
    Private WithEvents TextBox11 As TextBox
    Private WithEvents TextBox12 As TextBox
    Private WithEvents TextBox13 As TextBox
    Private WithEvents TextBox14 As TextBox
    Private WithEvents TextBox15 As TextBox
    Private WithEvents TextBox16 As TextBox
    Private WithEvents TextBox17 As TextBox
    Private WithEvents TextBox18 As TextBox
    Private WithEvents TextBox19 As TextBox
    Private WithEvents TextBox20 As TextBox
    Private WithEvents TextBox21 As TextBox
    Private WithEvents Label57 As Label
    Private WithEvents Label58 As Label
    Private WithEvents Label59 As Label
    Private WithEvents Label60 As Label
    Private WithEvents Label61 As Label
    Private WithEvents Label62 As Label
    Private WithEvents Label63 As Label
    Private WithEvents Label64 As Label
    Private WithEvents Label65 As Label
    Private WithEvents Line4 As Line
    Private WithEvents Line13 As Line
    Private WithEvents Label66 As Label
    Private WithEvents TextBox1 As TextBox
    Private WithEvents TextBox22 As TextBox
    Private WithEvents TextBox23 As TextBox
    Private WithEvents TextBox24 As TextBox
    Private WithEvents TextBox25 As TextBox
    Private WithEvents TextBox26 As TextBox
    Private WithEvents TextBox27 As TextBox
    Private WithEvents TextBox28 As TextBox
    Private WithEvents TextBox29 As TextBox
    Private WithEvents TextBox30 As TextBox
    Private WithEvents TextBox31 As TextBox
    Private WithEvents TextBox32 As TextBox
    Private WithEvents TextBox33 As TextBox
    Private WithEvents Label67 As Label
    Private WithEvents Line14 As Line
    Private WithEvents Line15 As Line
    Private WithEvents Line16 As Line

    ''' <summary>
    ''' An error at any step jumps straight to the handler, so the labels and fields after the
    ''' failing line stay unset, and nothing here clears the error.
    ''' </summary>
    Private Sub arCitasizmaksas_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
110:    Label14.Text = $"{Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet")}, {Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity")}, {Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")}"
120:    Label10.Text = "Uzņēmums:" & Zalktis_DB.DatuIegūšana.GetAtslega("Company")
130:
140:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
150:    Label11.Text = "Reģ.nr." & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
160:    Label4.Text = "Valsts ieņēmumu dienesta " & Zalktis_DB.DatuIegūšana.GetAtslega("VietejaVID") & " teritoriālā iestāde"

200:    Label6.Text = frmCitasIzmaksas.ComboBox1.Text
210:    Label8.Text = frmCitasIzmaksas.ComboBox2.Text
        ' FetchData writes to each of these names by string, so renaming or removing one here
        ' without changing it there raises an error at fetch time.
        With Me
500:        .Fields.Add("Nr")
510:        .Fields.Add("VU")
520:        .Fields.Add("PK")
530:        .Fields.Add("Kods")
540:        .Fields.Add("Kodsteksts")
550:        .Fields.Add("Nolidz")
560:        .Fields.Add("Izmdatums")
570:        .Fields.Add("Ienemumi")
580:        .Fields.Add("Neapliekien")
590:        .Fields.Add("Neapliekmin")
600:        .Fields.Add("Atvieglapgad")
610:        .Fields.Add("Papilduatvieglkods")
620:        .Fields.Add("Papilduatvieglsumma")
630:        .Fields.Add("Vsaoi")
640:        .Fields.Add("Iemprivpenfondos")
650:        .Fields.Add("Dzivibasapdrospremijaaruzkraj")
660:        .Fields.Add("Dzivibasapdrospremijabezuzkraj")
670:        .Fields.Add("Izdevumi")
680:        .Fields.Add("Ienakumsnokurarekina")
690:        .Fields.Add("Iin")
        End With
9000:   Exit Sub
' Logs the declaring type and method name, the last numbered line, and the error's number, source
' and description.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda($"{Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName}.{System.Reflection.MethodBase.GetCurrentMethod.Name}", NameOf(arCitasizmaksas_DataInitialize), Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' The Static counter is kept per report instance and never reset here, so each grid row is
    ''' emitted once per instance. With 3 rows, calls with i = 0, 1, 2 fill rows numbered 1, 2, 3,
    ''' and the fourth call (3 &gt; 2) sets EOF. An empty grid ends on the first call. Columns 2 and
    ''' 10 feed two fields each, from Value and AuxValue. Columns 3 and 4 become one text,
    ''' "dd.MM.yyyy." for each date joined by "-". CDate throws on a cell it cannot convert, which
    ''' sends control to the handler.
    ''' </summary>
    Private Sub arCitasizmaksas_FetchData(sender As Object, eArgs As SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:     Static i As Integer = 0
30:     eArgs.EOF = False
40:     If i > frmCitasIzmaksas.IGrid1.Rows.Count - 1 Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If

100:    Me.Fields("Nr").Value = i + 1
110:    Me.Fields("VU").Value = frmCitasIzmaksas.IGrid1.Cells(i, 0).Value
120:    Me.Fields("PK").Value = frmCitasIzmaksas.IGrid1.Cells(i, 1).Value
130:    Me.Fields("Kods").Value = frmCitasIzmaksas.IGrid1.Cells(i, 2).Value
140:    Me.Fields("Kodsteksts").Value = frmCitasIzmaksas.IGrid1.Cells(i, 2).AuxValue
150:    Me.Fields("Nolidz").Value = CDate(frmCitasIzmaksas.IGrid1.Cells(i, 3).Value).ToString("dd.MM.yyyy.") & "-" & CDate(frmCitasIzmaksas.IGrid1.Cells(i, 4).Value).ToString("dd.MM.yyyy.")
160:    Me.Fields("Izmdatums").Value = frmCitasIzmaksas.IGrid1.Cells(i, 5).Text
170:    Me.Fields("Ienemumi").Value = frmCitasIzmaksas.IGrid1.Cells(i, 6).Value
180:    Me.Fields("Neapliekien").Value = frmCitasIzmaksas.IGrid1.Cells(i, 7).Value
190:    Me.Fields("Neapliekmin").Value = frmCitasIzmaksas.IGrid1.Cells(i, 8).Value
200:    Me.Fields("Atvieglapgad").Value = frmCitasIzmaksas.IGrid1.Cells(i, 9).Value
210:    Me.Fields("Papilduatvieglkods").Value = frmCitasIzmaksas.IGrid1.Cells(i, 10).AuxValue
220:    Me.Fields("Papilduatvieglsumma").Value = frmCitasIzmaksas.IGrid1.Cells(i, 10).Value
230:    Me.Fields("Vsaoi").Value = frmCitasIzmaksas.IGrid1.Cells(i, 11).Value
240:    Me.Fields("Iemprivpenfondos").Value = frmCitasIzmaksas.IGrid1.Cells(i, 12).Value
250:    Me.Fields("Dzivibasapdrospremijaaruzkraj").Value = frmCitasIzmaksas.IGrid1.Cells(i, 13).Value
260:    Me.Fields("Dzivibasapdrospremijabezuzkraj").Value = frmCitasIzmaksas.IGrid1.Cells(i, 14).Value
270:    Me.Fields("Izdevumi").Value = frmCitasIzmaksas.IGrid1.Cells(i, 15).Value
280:    Me.Fields("Ienakumsnokurarekina").Value = frmCitasIzmaksas.IGrid1.Cells(i, 16).Value
290:    Me.Fields("Iin").Value = frmCitasIzmaksas.IGrid1.Cells(i, 17).Value

440:    i += 1
9000:   Exit Sub
' Because i += 1 was skipped, the failing row would be requested again on the next call. Setting
' EOF ends the report at that row, and the rows already fetched are kept.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda($"{Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName}.{System.Reflection.MethodBase.GetCurrentMethod.Name}", NameOf(arCitasizmaksas_FetchData), Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Passes the report to arDruka.arSetAinava. If that call fails, the error is logged and
    ''' cleared, and the report still runs.
    ''' </summary>
    Private Sub arCitasizmaksas_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    arDruka.arSetAinava(Me)
9000:   Exit Sub
' Logs the literal name "ReportStart" instead of NameOf, then clears the error so it does not stay
' set after the handler returns.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda($"{Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName}.{System.Reflection.MethodBase.GetCurrentMethod.Name}", "ReportStart", Erl.ToString, Err.Number.ToString, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
