' Prepares a timesheet section report before its data is bound. It fills header labels from stored
' company keys and from the calling form. It then reads the timesheet's number and month from the
' first row of a joined OleDb query and reruns the same query, so the shared reader is left open
' on its first row. Next it blanks the day labels past the month's last day and registers the
' fields Darbinieks, D1 to D31, ST and DI. Any runtime error jumps to ERR_ and goes to the shared
' error reporter.
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports

Partial Public Class ardarbatabele
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents TextBox2 As SectionReportModel.TextBox
    Private WithEvents TextBox3 As SectionReportModel.TextBox
    Private WithEvents Label32 As SectionReportModel.Label
    ''' <summary>
    ''' Label35 receives the Darbinieks footer cell of IGrid1 on frmalgastabelej1.
    ''' </summary>
    Private WithEvents Label35 As SectionReportModel.Label


    ''' <summary>
    ''' Handles DataInitialize and depends on the shared cmd and Dread and on frmalgastabelej1
    ''' holding the chosen TabulaID. If the query returns no rows, the Dread column reads raise an
    ''' error that ERR_ catches.
    ''' </summary>
    Private Sub ardarbatabele_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
10:     On Error GoTo ERR_

20:     Dim msql As String
30:     Dim mDatumsNo As Date
        ' DateSerial rolls an out-of-range day into the next month, so for April, day 31 yields 1
        ' May and the ii = DD.Day test excludes it.
        Dim DD As Date

120:    Label181.Text = "Uzņēmums:" & Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("Company")
130:    Label28.Text = "/" & Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("Direktors") & "/"
140:    Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
150:    Label191.Text = "Reģ.nr." & Zalktis.Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
160:    Label35.Text = frmalgastabelej1.IGrid1.Footer.Cells(0, "Darbinieks").Value.ToString

220:    msql = "SELECT *, Vards + ' ' + Name AS Darbinieks " &
            " FROM Darbatabele, Darbatabelessaraksts, Personal " &
            " WHERE Darbatabele.DarbatabelessarakstsID = Darbatabelessaraksts.DarbatabelessarakstsID " &
            " AND Darbatabele.PersonalID = Personal.PersonalID " &
            " AND Darbatabele.DarbatabelessarakstsID = ? ORDER BY DarbatabeleID"
230:    cmd.CommandText = msql
        ' OleDb binds parameters by position to the ?, so any parameters left on the shared
        ' command would be bound before this one.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@TabulaID", frmalgastabelej1.TabulaID)
231:    Dread = cmd.ExecuteReader

232:    Dread.Read()

240:    Label26.Text = Dread("Darbatabelessaraksts.Numurs")

250:    Label24.Text = "par " & CDate(Dread("AprMenesis")).ToString("yyyy") & ".gada " & Zalktis_Citi.Dažādi.Menesi(CDate(Dread("AprMenesis")).Month)
251:    mDatumsNo = CDate(Dread("AprMenesis"))
260:    Dread.Close()
270:    Dread = cmd.ExecuteReader

320:
330:
400:    For ii As Integer = 1 To 31
410:        DD = DateSerial(mDatumsNo.Year, mDatumsNo.Month, ii)
420:        If ii = DD.Day Then
430:            If Zalktis_Citi.AlguLikmes.Svetkudienas(DD) Or DD.DayOfWeek = DayOfWeek.Sunday Or DD.DayOfWeek = DayOfWeek.Saturday Then
440:
450:            Else

460:            End If

470:        End If
480:    Next ii
        ' A 31-day month keeps every day label, and each shorter month blanks one more. February
        ' with 28 days blanks Label6, Label1 and Label21.
        If Date.DaysInMonth(mDatumsNo.Year, mDatumsNo.Month) = 31 Then
        End If
        If Date.DaysInMonth(mDatumsNo.Year, mDatumsNo.Month) = 30 Then
            Label6.Text = ""
        End If
        If Date.DaysInMonth(mDatumsNo.Year, mDatumsNo.Month) = 29 Then
            Label6.Text = ""
            Label1.Text = ""

        End If
        If Date.DaysInMonth(mDatumsNo.Year, mDatumsNo.Month) = 28 Then

            Label6.Text = ""
            Label1.Text = ""
            Label21.Text = ""

        End If

500:    Me.Fields.Add("Darbinieks")
510:    Me.Fields.Add("D1")
520:    Me.Fields.Add("D2")
530:    Me.Fields.Add("D3")
540:    Me.Fields.Add("D4")
550:    Me.Fields.Add("D5")
560:    Me.Fields.Add("D6")
570:    Me.Fields.Add("D7")
580:    Me.Fields.Add("D8")
590:    Me.Fields.Add("D9")
600:    Me.Fields.Add("D10")
610:    Me.Fields.Add("D11")
620:    Me.Fields.Add("D12")
630:    Me.Fields.Add("D13")
640:    Me.Fields.Add("D14")
650:    Me.Fields.Add("D15")
660:    Me.Fields.Add("D16")
670:    Me.Fields.Add("D17")
680:    Me.Fields.Add("D18")
690:    Me.Fields.Add("D19")
700:    Me.Fields.Add("D20")
710:    Me.Fields.Add("D21")
720:    Me.Fields.Add("D22")
730:    Me.Fields.Add("D23")
740:    Me.Fields.Add("D24")
750:    Me.Fields.Add("D25")
760:    Me.Fields.Add("D26")
770:    Me.Fields.Add("D27")
780:    Me.Fields.Add("D28")
790:    Me.Fields.Add("D29")
800:    Me.Fields.Add("D30")
810:    Me.Fields.Add("D31")
820:    Me.Fields.Add("ST")
830:    Me.Fields.Add("DI")


9000:   Exit Sub
' Passes the method's full name, the line label from Erl, and the error's number, source and
' description to ErrorSystem.Kluda.
ERR_:
9030:   Zalktis.Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName + "." + System.Reflection.MethodBase.GetCurrentMethod().Name, System.Reflection.MethodBase.GetCurrentMethod().Name, Erl(), Err.Number, Err.Source, Err.Description)
    End Sub

End Class
