' Builds an unbound report from the rows of frmpar02.IGrid1. DataInitialize fills the header
' labels and registers the fields GR and 1 to 8. FetchData then copies one grid row into those
' fields per call, moving the shared row cursor dq forward until it passes the last row. Each
' handler sends any error, with its numbered line from Erl, to ErrorSystem.Kluda.
Imports VB = Microsoft.VisualBasic

Public Class arpar02
  ''' <summary>
  ''' Row cursor shared by the FetchData calls. It starts at zero and is only ever incremented,
  ''' never reset.
  ''' </summary>
  Private dq As Integer

  ''' <summary>
  ''' The period label joins the year and day formatted from both pickers on frmpar02 with the month
  ''' text from Menesis. The company details come from GetAtslega keys.
  ''' </summary>
  Private Sub arpar02_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) _
   Handles Me.DataInitialize
10: On Error GoTo Err_
50: Label154.Text = "Mērvienība: " & Globals.Sistēmdati.BilancesValuta


200: Label28.Text = "Pārskata periods: " & frmpar02.DateTimePicker1.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmpar02.DateTimePicker1.Value.Month) & " - " & frmpar02.DateTimePicker2.Value.ToString("yyyy.\g\a\d\a dd.") & Zalktis_Citi.Dažādi.Menesis(frmpar02.DateTimePicker2.Value.Month)
280: Label158.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
290: Label152.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
300: Label141.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & " " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
310: Label130.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Phone")

2000: Me.Fields.Add("GR")
2010: Me.Fields.Add("1")
2020: Me.Fields.Add("2")
2030: Me.Fields.Add("3")
2040: Me.Fields.Add("4")
2050: Me.Fields.Add("5")
2060: Me.Fields.Add("6")
2070: Me.Fields.Add("7")
2080: Me.Fields.Add("8")

9000: Exit Sub
' Logs the error and clears it, so the report still opens with whatever labels and fields were
' already set.
Err_:
9030: Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub

  ''' <summary>
  ''' Ends the data when dq passes the last row index. With 3 rows, Count-1 is 2, so rows 0, 1 and 2
  ''' are fetched and the call at dq=3 sets EOF.
  ''' </summary>
  Private Sub arpar02_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) _
   Handles Me.FetchData
10: On Error GoTo Err_
20:
30: eArgs.EOF = False
50: If frmpar02.IGrid1.Rows.Count - 1 < dq Then
60:   eArgs.EOF = True
70:   Exit Sub
    End If

100: If dq < 59 Then
      ' Rows 0 to 58 are grouped as "Aktīvs", and row 59 onward as "Pasīvs".
      Me.Fields("GR").Value = "Aktīvs"
    Else
      Me.Fields("GR").Value = "Pasīvs"
    End If

103: Me.Fields("1").Value = frmpar02.IGrid1.Cells(dq, 0).Value
110: Me.Fields("2").Value = frmpar02.IGrid1.Cells(dq, 1).Value
120: Me.Fields("3").Value = frmpar02.IGrid1.Cells(dq, 2).Value
130: Me.Fields("4").Value = frmpar02.IGrid1.Cells(dq, 3).Value
140: Me.Fields("5").Value = frmpar02.IGrid1.Cells(dq, 4).Text
150: Me.Fields("6").Value = frmpar02.IGrid1.Cells(dq, 5).Text

160: If frmpar02.IGrid1.Cells(dq, -1).BackColor = Color.Yellow Then
      ' Field 7 takes the column -1 value only when that cell is yellow, and field 8 only when it
      ' is lime. Otherwise each is blank.
      Me.Fields("7").Value = frmpar02.IGrid1.Cells(dq, -1).Value
    Else
      Me.Fields("7").Value = ""
    End If

170: If frmpar02.IGrid1.Cells(dq, -1).BackColor = Color.Lime Then
      Me.Fields("8").Value = frmpar02.IGrid1.Cells(dq, -1).Value
    Else
      Me.Fields("8").Value = ""
    End If


220: dq = dq + 1

9000: Exit Sub
' Setting EOF stops the report at the failing row rather than retrying the same dq.
Err_:
9030: Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9060: eArgs.EOF = True
  End Sub

  ''' <summary>
  ''' Hands the report to arSetPortrets before any data is fetched.
  ''' </summary>
  Private Sub arpar02_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10: On Error GoTo Err_

100: Zalktis_Citi.arDruka.arSetPortrets(Me)


9000: Exit Sub
Err_:
9030: Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
  End Sub

End Class
