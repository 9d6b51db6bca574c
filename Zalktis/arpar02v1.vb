' Builds a report from the rows of the grid on frmpar02v1. When data initialises, the header
' labels are filled from the two period pickers, the balance currency and stored company keys, and
' the eight fields are registered. FetchData then copies one grid row per call into those fields,
' advancing the shared counter dr until it passes the last row. Each handler sends errors to Kluda
' with the failing line label.
Imports GrapeCity.ActiveReports

Public Class arpar02v1

    ''' <summary>
    ''' Index of the next grid row to read; starts at zero and rises by one per fetched row.
    ''' </summary>
    Private dr As Integer


    Private Sub arpar02v1_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

50:     Label154.Text = "Mērvienība: " & Sistēmdati.BilancesValuta

200:    Label28.Text = "Pārskata periods: " & frmpar02v1.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmpar02v1.DateTimePicker1.Value.Month) & " - " & frmpar02v1.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmpar02v1.DateTimePicker2.Value.Month)

280:    Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
290:    Label152.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
300:    Label141.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
310:    Label130.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Phone")

2000:   Me.Fields.Add("GR")
2010:   Me.Fields.Add("1")
2020:   Me.Fields.Add("2")
2040:   Me.Fields.Add("3")
2050:   Me.Fields.Add("5")
2060:   Me.Fields.Add("6")
2070:   Me.Fields.Add("7")
2080:   Me.Fields.Add("8")

9000:   Exit Sub
' Reports the label reached via Erl, then clears the error; labels and fields set before the
' failure stay as they are.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpar02v1", "DataInitialize", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
        Exit Sub
    End Sub


    ''' <summary>
    ''' With 70 grid rows, dr values 0 to 69 produce records and dr = 70 exceeds 69, so EOF ends the
    ''' data; rows 0 to 66 are grouped as "Aktīvs", 67 onward as "Pasīvs".
    ''' </summary>
    Private Sub arpar02v1_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:
30:     eArgs.EOF = False

50:     If dr > frmpar02v1.IGrid1.Rows.Count - 1 Then
60:         eArgs.EOF = True
70:         Exit Sub

        End If

100:    If dr < 67 Then
            Me.Fields("GR").Value = "Aktīvs"
        Else

            Me.Fields("GR").Value = "Pasīvs"
        End If

103:    Me.Fields("1").Value = frmpar02v1.IGrid1.Cells(dr, 0).Value
110:    Me.Fields("2").Value = frmpar02v1.IGrid1.Cells(dr, 1).Value
120:    Me.Fields("3").Value = frmpar02v1.IGrid1.Cells(dr, 2).Value
140:    Me.Fields("5").Value = frmpar02v1.IGrid1.Cells(dr, "B").Text
150:    Me.Fields("6").Value = frmpar02v1.IGrid1.Cells(dr, "S").Text
160:    If frmpar02v1.IGrid1.Cells(dr, -1).BackColor = Color.Yellow Then
            ' Field 7 takes the row's column -1 value only when that cell is yellow, and field 8
            ' only when it is lime, so at most one of them is filled.
            Me.Fields("7").Value = frmpar02v1.IGrid1.Cells(dr, -1).Value
        Else
            Me.Fields("7").Value = ""
        End If

170:    If frmpar02v1.IGrid1.Cells(dr, -1).BackColor = Color.Lime Then
            Me.Fields("8").Value = frmpar02v1.IGrid1.Cells(dr, -1).Value
        Else
            Me.Fields("8").Value = ""
        End If

220:    dr = dr + 1

9000:   Exit Sub
' The record being read has not advanced dr, so EOF stops the report instead of fetching the same
' failing row again.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9060:   eArgs.EOF = True
        Exit Sub
    End Sub

    ''' <summary>
    ''' Hands the whole report to arSetPortrets before any data is fetched.
    ''' </summary>
    Private Sub arpar02v1_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda("arpar02v1", "ReportStart", CStr(Erl()), CStr(Err.Number), Err.Source, Err.Description)
9040:   Err.Clear()
        Exit Sub
    End Sub

End Class
