''' <summary>
''' Builds an ActiveReports section report that lists employee event records with code 10050 falling
''' inside the date range chosen on frmalguatskaites. DataInitialize fills the header labels,
''' registers the unbound fields and opens a data reader. FetchData then fills the fields from one
''' reader row per call. The cmd and dread fields carry that query state between the two handlers,
''' so DataInitialize must run first. When the rows run out or an error occurs, the reader is closed
''' and the report ends.
''' </summary>
Public Class aralgusaraksts25
    Dim cmd As New OleDb.OleDbCommand("", DBcnn)
    Dim dread As OleDb.OleDbDataReader

    Private Sub aralgusaraksts25_DataInitialize(sender As Object, e As EventArgs) Handles Me.DataInitialize
        On Error GoTo ErrorHandler
        Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija
        Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company") & ", reģ. nr. " & Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
        Label1.Text = "Atlase laika periodā: no " & frmalguatskaites.DateTimePicker1.Value.ToString("dd.MM.yyyy") & " līdz " & frmalguatskaites.DateTimePicker2.Value.ToString("dd.MM.yyyy")
        Fields.Add("Nodatums")
        Fields.Add("Lidzdatums")
        Fields.Add("Dokuments")
        Fields.Add("Doknumurs")
        Fields.Add("Piezimes")
        Fields.Add("Darbinieks")
        Fields.Add("PK")
        ' Joins each event to its employee, and the Datums alias is the name FetchData reads.
        ' Ordering by employee number, then start date, groups each employee's rows together.
        cmd.CommandText = "SELECT PersNotikDokuments, Teksts, NMRNr AS PK, Vards + ' ' + Name AS Darbinieks, SDatums AS Datums, BDatums, PersNotikDokumentsNr, PersNotikKods  FROM Personal, PersNotik  WHERE Personal.PersonalID = PersNotik.PersonalID  AND val(PersNotikKods)=10050  " &
                   "AND SDatums >= ? AND  SDatums <= ?  Order BY NmrNr, SDatums"
        ' OleDb binds the ? placeholders by position, so these two Adds must keep the same order
        ' as the placeholders in the query.
        cmd.Parameters.Add("@NoDatums", OleDb.OleDbType.Date).Value = frmalguatskaites.DateTimePicker1.Value.Date
        ' Extends the end to the last second of the chosen day, so a picked day D becomes D
        ' 23:59:59 and events timed later that day still match.
        cmd.Parameters.Add("@LidzDatums", OleDb.OleDbType.Date).Value = frmalguatskaites.DateTimePicker2.Value.Date.AddDays(1).AddSeconds(-1)
        dread = cmd.ExecuteReader
        Exit Sub
ErrorHandler:
        Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ActiveReport_DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()

    End Sub

    Private Sub aralgusaraksts25_FetchData(sender As Object, eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        On Error GoTo ErrorHandler
        eArgs.EOF = False
        ' Setting EOF to True tells the report there are no more rows.
        If (dread.Read = False) Then
            eArgs.EOF = True
            dread.Close()
            cmd.Dispose()
            Exit Sub
        End If
        Fields("PK").Value = dread.Item("PK")
        Fields("Darbinieks").Value = dread.Item("Darbinieks")
        ' CDate raises an error on a null date, and the handler then ends the report.
        Fields("Nodatums").Value = CDate(dread.Item("Datums")).ToString("dd.MM.yyyy")
        Fields("Lidzdatums").Value = CDate(dread.Item("BDatums")).ToString("dd.MM.yyyy")
        Fields("Dokuments").Value = dread.Item("PersNotikDokuments")
        Fields("Doknumurs").Value = dread.Item("PersNotikDokumentsNr")
        ' Convert.ToString turns a database null into an empty string.
        Fields("Piezimes").Value = Convert.ToString(dread.Item("Teksts"))
        Exit Sub
ErrorHandler:
        Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "aralgusaraksts21_FetchData", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()
        eArgs.EOF = True
        If dread IsNot Nothing Then dread.Close()
        cmd.Dispose()

    End Sub

    Private Sub aralgusaraksts25_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        On Error GoTo ErrorHandler
        Zalktis_Citi.arDruka.arSetPortrets(Me)
        Exit Sub
ErrorHandler:
        Zalktis_Citi.ErrorSystem.Kluda(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.FullName & "." & System.Reflection.MethodBase.GetCurrentMethod().Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
        Err.Clear()
    End Sub
End Class
