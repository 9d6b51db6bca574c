' Prints a report whose header is copied from the open frmreceptesjauns form and whose detail rows
' come from that form's IGrid1. DataInitialize fills the company labels and the form's text
' fields, reads grid row 1 into four labels, and registers fields "1" to "4". FetchData then
' copies one grid row per call into those fields, starting at row 3, until the rows run out. The
' form must stay open with its grid filled while the report runs, because both data events read it
' directly.
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Public Class arreceptesjauns
    ''' <summary>
    ''' Fields "1" to "4" must be added here because FetchData assigns them by name. Errors go to
    ''' ErrorSystem.Kluda with Erl, so the numeric line labels identify the failing step.
    ''' </summary>
    Private Sub arreceptesjauns_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ErrorHandler

        '---------------------------------------
        'Uzņēmuma informācija
        '---------------------------------------
140:    Label1.Text = DatuIegūšana.GetAtslega("Company") 'Uzņēmuma nosaukums
150:    Label2.Text = "Reģistrācijas Nr." & DatuIegūšana.GetAtslega("NMR")
151:    Label3.Text = DatuIegūšana.GetAtslega("Adressstreet") & ", " & DatuIegūšana.GetAtslega("Adresscity") & ", " & DatuIegūšana.GetAtslega("PostalID")

160:    Label7.Text = frmreceptesjauns.Text3.Text
170:    Label13.Text = frmreceptesjauns.Text1.Text
180:    Label9.Text = frmreceptesjauns.DateTimePicker1.Value.ToString("yyyy\.\g\a\d\a dd.") & Dažādi.Menesii(frmreceptesjauns.DateTimePicker1.Value.Month)
210:    TextBox4.Text = frmreceptesjauns.Text4.Text

220:    Label14.Text = frmreceptesjauns.IGrid1.Cells.Item(1, 0).Text
230:    Label15.Text = frmreceptesjauns.IGrid1.Cells.Item(1, 1).Text
240:    Label21.Text = frmreceptesjauns.IGrid1.Cells.Item(1, 2).Text
250:    Label22.Text = frmreceptesjauns.IGrid1.Cells.Item(1, 3).Text
260:    Label25.Text = frmreceptesjauns.Text2.Text

        '---------------------------------------
        'Pārējā kāda informācija
        '---------------------------------------


900:    Label20.Text = Dažādi.ZalktisVersija

910:    Fields.Add("1")
920:    Fields.Add("2")
930:    Fields.Add("3")
940:    Fields.Add("4")


9000:   Exit Sub
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "DataInitialize", Erl,
                        Err.Number, Err.Source, Err.Description)

    End Sub


    ''' <summary>
    ''' n is Static, so it keeps its value between FetchData calls on this report instance and acts
    ''' as the row cursor. With 5 grid rows (indexes 0 to 4), rows 3 and 4 are emitted, and the call
    ''' with n = 5 sees 4 &lt; 5 and sets EOF.
    ''' </summary>
    Private Sub arreceptesjauns_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo ErrorHandler
20:     Static n As Integer = 3

30:     eArgs.EOF = False

50:     If (frmreceptesjauns.IGrid1.Rows.Count - 1) < n Then
60:         eArgs.EOF = True
70:         Exit Sub
        End If

103:    Fields.Item("1").Value = frmreceptesjauns.IGrid1.Cells.Item(n, "1").Text
110:    Fields.Item("2").Value = frmreceptesjauns.IGrid1.Cells.Item(n, "2").Text
120:    Fields.Item("3").Value = frmreceptesjauns.IGrid1.Cells.Item(n, "3").Text
130:    Fields.Item("4").Value = frmreceptesjauns.IGrid1.Cells.Item(n, "4").Text

220:    n += 1

9000:   GoTo Beigas
' A failure while reading a row ends the report by setting EOF rather than retrying the same row.
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "FetchData", Erl,
                        Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True

Beigas:

    End Sub

    Private Sub arreceptesjauns_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo ErrorHandler

100:    arDruka.arSetPortrets(Me)

9000:   GoTo Beigas
ErrorHandler:
9030:   ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl,
                        Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
Beigas:
    End Sub

End Class
