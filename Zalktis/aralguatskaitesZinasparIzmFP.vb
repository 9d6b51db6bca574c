' Builds a printable section report from the rows in the grid of frmalguatskaitesZinasParIzmFP,
' read through that form's default instance. When data initialisation runs, header labels are
' filled from stored key values and the form's two combo boxes, and the twenty unbound field names
' are registered. FetchData then copies one grid row per call into those fields until the rows run
' out. ReportStart hands the report to a shared print helper. Each handler uses numbered lines
' with On Error, so a failure is logged through ErrorSystem.Kluda together with the failing line
' number taken from Erl.
Imports GrapeCity.ActiveReports
Imports System.ComponentModel
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class aralguatskaitesZinasparIzmFP
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The base SectionReport constructor runs first, then InitializeComponent builds the report
    ''' layout that the event handlers below fill in.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Layout controls declared WithEvents so that handlers can be bound to their events with
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox12 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox13 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox14 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox15 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox16 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox17 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox18 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox19 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox20 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox21 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label57 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label58 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label59 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label60 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label61 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label62 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label63 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label64 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label65 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label66 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox22 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox23 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox24 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox25 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox26 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox27 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox28 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox29 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox30 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox31 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox32 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox33 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label67 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line16 As GrapeCity.ActiveReports.SectionReportModel.Line

    ''' <summary>
    ''' Runs once before any FetchData call. Every field name FetchData assigns through
    ''' Me.Fields("...") must be added here, because FetchData looks fields up by name. A name that
    ''' is missing would raise an error there, which ends the data. The period labels copy the text
    ''' of ComboBox1 and ComboBox2 from the form's default instance, so they show whatever that
    ''' instance holds when the report starts.
    ''' </summary>
    Private Sub aralguatskaitesZinasparIzmFP_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler
110:    Label14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")

120:    Label10.Text = "Uzņēmums:" & Zalktis_DB.DatuIegūšana.GetAtslega("Company")
130:
140:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()

150:    Label11.Text = "Reģ.nr." & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
160:    Label4.Text = "Valsts ieņēmumu dienesta " & Zalktis_DB.DatuIegūšana.GetAtslega("VietejaVID") & " teritoriālā iestāde"
200:    Label6.Text = frmalguatskaitesZinasParIzmFP.ComboBox1.Text
210:    Label8.Text = frmalguatskaitesZinasParIzmFP.ComboBox2.Text

500:    Me.Fields.Add("Nr")
510:    Me.Fields.Add("VU")
520:    Me.Fields.Add("PK")
530:    Me.Fields.Add("Kods")
540:    Me.Fields.Add("Kodsteksts")
550:    Me.Fields.Add("Nolidz")
560:    Me.Fields.Add("Izmdatums")
570:    Me.Fields.Add("Ienemumi")
580:    Me.Fields.Add("Neapliekien")
590:    Me.Fields.Add("Neapliekmin")
600:    Me.Fields.Add("Atvieglapgad")
610:    Me.Fields.Add("Papilduatvieglkods")
620:    Me.Fields.Add("Papilduatvieglsumma")
630:    Me.Fields.Add("Vsaoi")
640:    Me.Fields.Add("Iemprivpenfondos")
650:    Me.Fields.Add("Dzivibasapdrospremijaaruzkraj")
660:    Me.Fields.Add("Dzivibasapdrospremijabezuzkraj")
670:    Me.Fields.Add("Izdevumi")
680:    Me.Fields.Add("Ienakumsnokurarekina")
690:    Me.Fields.Add("Iin")

9000:   Exit Sub
' Erl returns the numeric label of the statement that failed. For example, 560 means registering
' Izmdatums raised the error. Every step after that label is skipped, so later labels stay unset
' and later fields are never registered.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralguatskaitesZinasparIzmFP", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Called once for each detail record. The Static counter ar keeps its value between calls on
    ''' this report instance. It is both the grid row index and the printed row number, with Nr = ar
    ''' + 1. With 3 grid rows, Count - 1 is 2, so calls with ar 0, 1 and 2 emit rows 1 to 3, and the
    ''' call with ar 3 sets EOF. With an empty grid the first call sets EOF at once. Column 2
    ''' supplies the code in Value and its text in AuxValue. Column 10 pairs them the other way
    ''' round. Izmdatums takes the cell's displayed Text. Nolidz joins columns 3 and 4 as two
    ''' dd.MM.yyyy. dates separated by a hyphen.
    ''' </summary>
    Private Sub aralguatskaitesZinasparIzmFP_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:     Static ar As Integer = 0
30:     eArgs.EOF = False

40:     If ar > frmalguatskaitesZinasParIzmFP.IGrid1.Rows.Count - 1 Then
50:         eArgs.EOF = True
60:         Exit Sub
        End If

100:    Me.Fields("Nr").Value = ar + 1
110:    Me.Fields("VU").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 0).Value
120:    Me.Fields("PK").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 1).Value
130:    Me.Fields("Kods").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 2).Value
140:    Me.Fields("Kodsteksts").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 2).AuxValue
150:    Me.Fields("Nolidz").Value = CDate(frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 3).Value).ToString("dd.MM.yyyy.") & "-" & CDate(frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 4).Value).ToString("dd.MM.yyyy.")
160:    Me.Fields("Izmdatums").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 5).Text
170:    Me.Fields("Ienemumi").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 6).Value
180:    Me.Fields("Neapliekien").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 7).Value
190:    Me.Fields("Neapliekmin").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 8).Value
200:    Me.Fields("Atvieglapgad").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 9).Value
210:    Me.Fields("Papilduatvieglkods").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 10).AuxValue
220:    Me.Fields("Papilduatvieglsumma").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 10).Value
230:    Me.Fields("Vsaoi").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 11).Value
240:    Me.Fields("Iemprivpenfondos").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 12).Value
250:    Me.Fields("Dzivibasapdrospremijaaruzkraj").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 13).Value
260:    Me.Fields("Dzivibasapdrospremijabezuzkraj").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 14).Value
270:    Me.Fields("Izdevumi").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 15).Value
280:    Me.Fields("Ienakumsnokurarekina").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 16).Value
290:    Me.Fields("Iin").Value = frmalguatskaitesZinasParIzmFP.IGrid1.Cells(ar, 17).Value

440:    ar = ar + 1
9000:   Exit Sub
' A failure here, such as CDate on an empty date cell in column 3 or 4, is logged with its label.
' Setting EOF then ends the data stream, so the report keeps only the rows fetched before the
' failing one, and ar is not advanced.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralguatskaitesZinasparIzmFP", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Runs before any data is fetched and passes this report to the shared arDruka.arSetAinava
    ''' helper.
    ''' </summary>
    Private Sub aralguatskaitesZinasparIzmFP_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler
100:    Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
' The error is logged and cleared, and the report still goes on to DataInitialize and FetchData.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("aralguatskaitesZinasparIzmFP", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
