' Builds a landscape section report from data already shown on a parent form, so the form must be
' passed to Uzstadijumi before the report runs. DataInitialize fills the header labels from the
' form's pickers and grids and registers ten fields. FetchData then walks IGrid1 one row per call
' and copies it into those fields. Every handler logs errors through the shared error system
' instead of throwing.
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing.Printing

Public Class arklientapgr1
    ''' <summary>
    ''' The parent form, set only by Uzstadijumi and read by every data handler; if it is still
    ''' Nothing, those handlers fall into their error branches.
    ''' </summary>
    Private Vecākforma As frmklientapgr
    ''' <summary>
    ''' Row cursor into IGrid1, starting at 0 and advanced once per fetched row.
    ''' </summary>
    Private ne As Integer
    Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Stores the caller's form; CType throws if the form is not a frmklientapgr.
    ''' </summary>
    Public Function Uzstadijumi(f As Form) As Boolean
        Vecākforma = CType(f, frmklientapgr)
    End Function
    ''' <summary>
    ''' Header labels take their text from fixed grid cells such as rows 0, 2, 3 and 5 of IGrid2.
    ''' The Db/Kr sum labels end up with the form's Label4 text, because the later assignments
    ''' overwrite the earlier ones.
    ''' </summary>
    Private Sub arklientapgr1_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Kļūda
30:     Me.PageSettings.Orientation = PageOrientation.Landscape
60:     Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
70:     Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
80:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija()
90:     Label24.Text = "Atlases nosacījumi: laika periodā no " & Vecākforma.DateTimePicker1.Value.ToString("dd.MM.yyyy") _
            & " līdz " & Vecākforma.DateTimePicker2.Value.ToString("dd.MM.yyyy") _
            & "; konts: " & Vecākforma.IGrid4.Cells(0, 0).Text & "; klients: " _
            & Vecākforma.IGrid3.Cells(0, 0).Text
150:    Me.Fields.Add("1")
160:    Me.Fields.Add("2")
170:    Me.Fields.Add("3")
180:    Me.Fields.Add("4")
190:    Me.Fields.Add("5")
200:    Me.Fields.Add("6")
210:    Me.Fields.Add("7")
220:    Me.Fields.Add("8")
230:    Me.Fields.Add("9")
240:    Me.Fields.Add("10")
260:    Label30.Text = Vecākforma.IGrid2.Cells(0, 1).Text
270:    Label5.Text = Vecākforma.IGrid2.Cells(0, 2).Text
300:    Label15.Text = Vecākforma.IGrid2.Cells(2, 1).Text
310:    Label4.Text = Vecākforma.IGrid2.Cells(2, 2).Text
320:    Label13.Text = "Db.sum. " & Label4.Text
330:    Label14.Text = "Kr.sum. " & Label4.Text
340:    Label22.Text = Vecākforma.IGrid2.Cells(3, 1).Text
350:    Label17.Text = Vecākforma.IGrid2.Cells(3, 2).Text
380:    Label28.Text = Vecākforma.IGrid2.Cells(5, 1).Text
390:    Label27.Text = Vecākforma.IGrid2.Cells(5, 2).Text
400:    Label11.Text = "Db.sum." & Sistēmdati.BilancesValuta
410:    Label12.Text = "Kr.sum." & Sistēmdati.BilancesValuta
420:    Label13.Text = "Db.sum." & Vecākforma.Label4.Text
430:    Label14.Text = "Kr.sum." & Vecākforma.Label4.Text
9000:   Exit Sub
' Logs the failing line via Erl and lets the report continue with whatever labels were already
' set.
Kļūda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Copies IGrid1 columns "3" to "12" into fields "1" to "10". With 3 rows, ne takes the values
    ''' 0, 1 and 2, and at ne = 3 the check 2 &lt; 3 sets EOF.
    ''' </summary>
    Private Sub arklientapgr1_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Kļūda
20:
30:     eArgs.EOF = False
50:     If Vecākforma.IGrid1.Rows.Count - 1 < ne Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If
101:    Me.Fields("1").Value = Vecākforma.IGrid1.Cells(ne, "3").Value
103:    Me.Fields("2").Value = Vecākforma.IGrid1.Cells(ne, "4").Value
110:    Me.Fields("3").Value = Vecākforma.IGrid1.Cells(ne, "5").Value

120:    Me.Fields("4").Value = Vecākforma.IGrid1.Cells(ne, "6").Value

130:    Me.Fields("5").Value = Vecākforma.IGrid1.Cells(ne, "7").Value

140:    Me.Fields("6").Value = Vecākforma.IGrid1.Cells(ne, "8").Value

150:    Me.Fields("7").Value = Vecākforma.IGrid1.Cells(ne, "9").Value

160:    Me.Fields("8").Value = Vecākforma.IGrid1.Cells(ne, "10").Value

170:    Me.Fields("9").Value = Vecākforma.IGrid1.Cells(ne, "11").Value

180:    Me.Fields("10").Value = Vecākforma.IGrid1.Cells(ne, "12").Value

220:    ne = ne + 1
9000:   Exit Sub
' Setting EOF after logging ends the report instead of re-fetching a failing row.
Kļūda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub
    ''' <summary>
    ''' Passes the report to a shared helper before any data is read.
    ''' </summary>
    Private Sub arklientapgr1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo Kļūda
100:    Zalktis_Citi.arDruka.arSetAinava(Me)
9000:   Exit Sub
' The error is logged and cleared, and the report start is not cancelled.
Kļūda:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
