''' <summary>
''' Builds a section report from the current contents of the form frmkasesord rather than from a
''' data source. DataInitialize fills the header labels from company settings and form controls, and
''' registers six fields. FetchData then returns one row of IGrid1 per call, tracked by the counter
''' kn, until the rows run out. ReportStart hands page setup to arSetPortrets. Each handler passes
''' any error to ErrorSystem.Kluda with the Erl line number.
''' </summary>
Public Class arkasesord
    ''' <summary>
    ''' The six field names added here must match the names FetchData writes to, or those
    ''' assignments fail.
    ''' </summary>
    Private Sub arkasesord_DataInitialize(sender As System.Object, e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo labError

130:    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
140:    Me.Label1.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
150:    Me.Label2.Text = "Reģistrācijas Nr." & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
151:    Me.Label3.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Adressstreet") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("Adresscity") & ", " & Zalktis_DB.DatuIegūšana.GetAtslega("PostalID")
160:    Me.Label5.Text = frmkasesord.Text
170:    Me.Label7.Text = frmkasesord.Text1.Text
180:    Me.Label9.Text = frmkasesord.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd.MMMM")
190:    Me.Label11.Text = frmkasesord.IGrid2.Cells(0, 0).Text

200:    Me.Label13.Text = frmkasesord.Combo1.Text


210:    Me.Label16.Text = "Summa, " & Sistēmdati.BilancesValuta

900:    Me.Label20.Text = Zalktis_Citi.Dažādi.ZalktisVersija()

910:    Me.Fields.Add("1")
920:    Me.Fields.Add("2")
930:    Me.Fields.Add("3")
940:    Me.Fields.Add("4")
950:    Me.Fields.Add("5")
960:    Me.Fields.Add("6")
9000:   Exit Sub

' Logs the error without clearing it, so the labels keep whatever was set before the failing line.
labError:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." &
                               System.Reflection.MethodInfo.GetCurrentMethod.Name, "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Zero-based row index into IGrid1, advanced once per fetched record and never reset, so each
    ''' report instance reads from row 0.
    ''' </summary>
    Dim kn As Integer

    ''' <summary>
    ''' With 3 grid rows, Count - 1 is 2, so calls with kn at 0, 1 and 2 yield records and kn = 3
    ''' sets EOF. When gramatojtips is 2 or 4, the Combo6 value goes to field 4 and grid column 3
    ''' goes to field 5; otherwise the two swap. Val makes non-numeric Combo6 text "0".
    ''' </summary>
    Private Sub arkasesord_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo labError
20:
30:     eArgs.EOF = False

50:     If frmkasesord.IGrid1.Rows.Count - 1 < kn Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

103:    Me.Fields("1").Value = frmkasesord.IGrid1.Cells(kn, "1").Value
110:    Me.Fields("2").Value = frmkasesord.Label18.Text
120:    Me.Fields("3").Value = frmkasesord.IGrid1.Cells(kn, "2").Value
130:    If frmkasesord.gramatojtips = 2 Or frmkasesord.gramatojtips = 4 Then
140:        Me.Fields("4").Value = Trim(Str(Val(frmkasesord.Combo6.Text)))
150:        Me.Fields("5").Value = CStr(frmkasesord.IGrid1.Cells(kn, "3").Value)
160:
        Else
170:        Me.Fields("4").Value = CStr(frmkasesord.IGrid1.Cells(kn, "3").Value)
180:        Me.Fields("5").Value = Trim(Str(Val(frmkasesord.Combo6.Text)))
190:
        End If
200:    Me.Fields("6").Value = frmkasesord.IGrid1.Cells(kn, "4").Value

220:    kn = kn + 1

9000:   Exit Sub

' Setting EOF ends the report here, because kn was not advanced and the next call would hit the
' same row again.
labError:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." &
                               System.Reflection.MethodInfo.GetCurrentMethod.Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
    End Sub

    Private Sub arkasesord_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
10:     On Error GoTo labError

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

9000:   Exit Sub

' The error is cleared and the report starts with the default page settings.
labError:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodInfo.GetCurrentMethod.DeclaringType.FullName & "." &
                          System.Reflection.MethodInfo.GetCurrentMethod.Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
