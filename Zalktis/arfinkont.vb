' Prints a report definition's rows as an ActiveReports section report, one detail row per account
' line. SetParskats must be called before the report runs, because DataInitialize builds its query
' from the stored ID. DataInitialize fills the header labels, declares the seven fields and opens
' a reader. FetchData then advances that shared reader once per call until it runs out. Each event
' logs its errors through Kluda and clears them.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports System.Data.OleDb
Imports Zalktis.Zalktis_DB
Public Class arfinkont
    ''' <summary>
    ''' Shared by DataInitialize and FetchData, and it runs on DBcnn, so that connection must be
    ''' open when the query executes.
    ''' </summary>
    Dim cmd As New OleDbCommand("", DBcnn)
    Dim dread As OleDbDataReader
    ''' <summary>
    ''' Stays 0 if SetParskats is never called, and is concatenated straight into the SQL text.
    ''' </summary>
    Private PID As Integer
    Private Pnosaukums As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub SetParskats(ByVal ID As Integer, ByVal ParskNosaukums As String)
        PID = ID
        Pnosaukums = ParskNosaukums
    End Sub

    ''' <summary>
    ''' If anything fails here, the error is logged and cleared and dread may stay Nothing. The
    ''' first FetchData call then fails on Read, and its handler ends the report.
    ''' </summary>
    Private Sub arfinkont_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
10:     On Error GoTo ErrorExit
30:     Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
60:     Label6.Text = "Firma, uzņēmums: " & Zalktis_DB.DatuIegūšana.GetAtslega("Company")
70:     Label14.Text = "Reģistrācijas nr." & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
80:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
90:     Label20.Text = "Atskaite: " & Pnosaukums

100:    Me.Fields.Add("K")
110:    Me.Fields.Add("K1")
120:    Me.Fields.Add("K2")
130:    Me.Fields.Add("1")
140:    Me.Fields.Add("2")
150:    Me.Fields.Add("3")
160:    Me.Fields.Add("4")

300:    cmd.CommandText = "SELECT * FROM Parskats, Parskchild  WHERE Parskats.ParskID = ParskChild.ParskID  " &
            "AND Parskatkods = " & CStr(PID) & " ORDER BY Parskveids"
310:    dread = cmd.ExecuteReader

9000:   Exit Sub
' Erl returns the numeric label of the line that failed.
ErrorExit:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name,
                                       "DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub


    ''' <summary>
    ''' Each call copies one joined row into the fields. The Skaitisana flags become text: "D+S"
    ''' gives Debets, +, Saldo, while a value with none of D, + or S gives Kredīts, -, Apgrozījums.
    ''' </summary>
    Private Sub arfinkont_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
10:     On Error GoTo Error_Exit
50:     If Not dread.Read Then
60:         dread.Close()
70:         cmd.Dispose()
80:         eArgs.EOF = True
90:         Exit Sub
        End If

110:    Me.Fields("K").Value = dread("Parskveids")
120:    Me.Fields("K1").Value = dread("Parskrinda1")
130:    Me.Fields("K2").Value = dread("Parskrinda2")
140:    Me.Fields("1").Value = dread("Parskkonts")
150:    Me.Fields("2").Value = IIf(InStr(CStr(dread("Skaitisana")), "D") = 0, "Kredīts", "Debets")
160:    Me.Fields("3").Value = IIf(InStr(CStr(dread("Skaitisana")), "+") = 0, "-", "+")
170:    Me.Fields("4").Value = IIf(InStr(CStr(dread("Skaitisana")), "S") = 0, "Apgrozījums", "Saldo")

220:    eArgs.EOF = False
230:
9000:   Exit Sub
' Closing the reader and setting EOF stops the report from requesting further rows after a
' failure.
Error_Exit:

9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name,
                                       "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9050:   If dread IsNot Nothing AndAlso Not dread.IsClosed Then dread.Close()
9080:   eArgs.EOF = True
    End Sub

    Private Sub arfinkont_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
10:     On Error GoTo ErrorExit
100:    Zalktis_Citi.arDruka.arSetPortrets(Me)
9000:   Exit Sub
ErrorExit:
9030:   Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(),
                                       Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
