' Fills an ActiveReports section report for a VAT deliveries form from a database query.
' DataInitialize registers the report fields, fills header labels from stored settings and from
' frmpvn2v01, then opens a reader over the SQL that frmpvn2v01 builds. FetchData then copies one
' reader row into the fields per call. The reader and command are shared between these two
' handlers, so DataInitialize has to run before FetchData.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Drawing.Printing
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi
Imports System.Data.OleDb

Public Class VatDeliveriesReport

    ''' <summary>
    ''' Runs on the shared DBcnn connection; its SQL is only set in DataInitialize.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    ''' <summary>
    ''' Opened in DataInitialize and closed by FetchData once rows run out or an error occurs.
    ''' </summary>
    Dim dread As OleDbDataReader

    ''' <summary>
    ''' Each label gets one character: characters 3 to 13 of the stored PVN value, the first four of
    ''' ComboBox1, and a two-digit month from ComboBox2's index. For example, index 0 becomes "01",
    ''' which gives "0" and "1". Mid returns "" for positions beyond a short string.
    ''' </summary>
    Private Sub VatDeliveriesReport_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Pret
20:
110: Me.Fields.Add("2")
120: Me.Fields.Add("3")
130: Me.Fields.Add("4")
140: Me.Fields.Add("Datums")
150: Me.Fields.Add("DocName")
160: Me.Fields.Add("Klients")
170: Me.Fields.Add("Docnr")

280: Label7.Text = DatuIegūšana.GetAtslega("Company")

290: Dim pvn As String = DatuIegūšana.GetAtslega("PVN")
300: Label152.Text = Mid(pvn, 3, 1)
310: Label151.Text = Mid(pvn, 4, 1)
320: Label150.Text = Mid(pvn, 5, 1)
330: Label149.Text = Mid(pvn, 6, 1)
340: Label148.Text = Mid(pvn, 7, 1)
350: Label147.Text = Mid(pvn, 8, 1)
360: Label146.Text = Mid(pvn, 9, 1)
370: Label145.Text = Mid(pvn, 10, 1)
380: Label144.Text = Mid(pvn, 11, 1)
390: Label143.Text = Mid(pvn, 12, 1)
400: Label142.Text = Mid(pvn, 13, 1)

410: Label122.Text = Mid(frmpvn2v01.ComboBox1.Text, 1, 1)
420: Label123.Text = Mid(frmpvn2v01.ComboBox1.Text, 2, 1)
430: Label124.Text = Mid(frmpvn2v01.ComboBox1.Text, 3, 1)
440: Label125.Text = Mid(frmpvn2v01.ComboBox1.Text, 4, 1)

460: Label127.Text = Mid((frmpvn2v01.ComboBox2.SelectedIndex + 1).ToString("00"), 1, 1)
470: Label128.Text = Mid((frmpvn2v01.ComboBox2.SelectedIndex + 1).ToString("00"), 2, 1)

800: cmd.CommandText = frmpvn2v01.AprekinatSqlArAtsifrejumu()
810: dread = cmd.ExecuteReader()

9000: Exit Sub
' Logs the error with its line label and clears it. If this happens before ExecuteReader, dread
' stays Nothing.
Pret:
9030: ErrorSystem.Kluda("arpvn2v01_1", "DataInitialize", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
    End Sub

    ''' <summary>
    ''' Every fetch first assumes more data. Any error is logged and then sets EOF, so the rows
    ''' after it are not printed. The reader is closed and the command disposed when Read
    ''' returns False or after an error.
    ''' </summary>
    Private Sub VatDeliveriesReport_FetchData(ByVal sender As Object, ByVal eArgs As SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Pret
30:         eArgs.EOF = False

50:         If dread.Read() = False Then
60:             eArgs.EOF = True
61:             dread.Close()
62:             cmd.Dispose()
70:             Exit Sub
        End If

120:         Me.Fields("2").Value = dread.Item("PvnNr")
130:         Me.Fields("3").Value = dread.Item("SummaLVL")
140:         Me.Fields("4").Value = dread.Item("K")
150:         Me.Fields("Datums").Value = dread.Item("Datums")
160:         Me.Fields("Klients").Value = CStr(dread.Item("Name")) & " " & CStr(dread.Item("Vards"))
170:         Me.Fields("DocName").Value = dread.Item("DocName")
180:         Me.Fields("Docnr").Value = dread.Item("Docnr")
9000: Exit Sub
' A Nothing reader or a DBNull Name or Vards, which CStr cannot convert, lands here.
Pret:
9030: ErrorSystem.Kluda("arpvn2v01_1", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
9050:  If dread IsNot Nothing Then dread.Close()
9055:  cmd.Dispose()
9060:  eArgs.EOF = True
    End Sub

    ''' <summary>
    ''' Applies arDruka.arSetPortrets to this report before any data is read.
    ''' </summary>
    Private Sub VatDeliveriesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Pret
100:    arDruka.arSetPortrets(Me)
9000: Exit Sub
' The error is logged and cleared, and the report carries on.
Pret:
9030: ErrorSystem.Kluda("arpvn2v01_1", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040: Err.Clear()
    End Sub

End Class
