' Builds an ActiveReports section report that lists personnel event records dated within the range
' picked on frmalguatskaites. DataInitialize fills the header labels, registers four unbound
' fields and opens a reader over Personal joined with PersNotik. FetchData then copies one reader
' row into those fields per call, and closes the reader and disposes cmd once rows run out or an
' error occurs. Each handler sends errors to ErrorSystem.Kluda and clears them.
Partial Public Class aralgusaraksts21
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' The query keeps codes whose val() is between 1 and 9999, and dates from midnight of
    ''' DateTimePicker1 through 11:59:59 PM of DateTimePicker2. Dates are written month/day/year
    ''' inside # literals. Rows are sorted by date, then by code.
    ''' </summary>
    Private Sub aralgusaraksts21_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
10:     On Error GoTo Error_

31:     Label3.Text = Zalktis_Citi.Dažādi.ZalktisVersija

120:    Label20.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Company")
130:    Label21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("NMR")
140:    Label89.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Telefons")

150:    Me.Fields.Add("2")
160:    Me.Fields.Add("4")
170:    Me.Fields.Add("5")
180:    Me.Fields.Add("6")

400:    cmd.CommandText = "SELECT PersNotikID, NMRNr AS PK, Vards + ' ' + Name AS VU, SDatums AS DMG, PersNotikKods AS ZK  " & _
                          "FROM Personal, PersNotik  " & _
                          "WHERE Personal.PersonalID = PersNotik.PersonalID AND " & _
                          " val(PersNotikKods) < 10000 AND val(PersNotikKods) > 0 " & _
                          " AND SDatums >= #" & frmalguatskaites.DateTimePicker1.Value.ToString("MM\/dd\/yyyy") & " 00:00:00 AM#" & _
                          " AND " & _
                          " SDatums <= #" & frmalguatskaites.DateTimePicker2.Value.ToString("MM\/dd\/yyyy") & " 11:59:59 PM# " & _
                          " Order BY SDatums, PersNotikKods"
1101:   dread = cmd.ExecuteReader

9000:   Exit Sub
' Kluda receives the method name and the Erl() line label, so the logged position matches the
' numbered line that failed.
Error_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName + "." + Reflection.MethodBase.GetCurrentMethod.Name, "ActiveReport_DataInitialize", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    ''' <summary>
    ''' Setting EOF to False tells the engine that this call supplies a row.
    ''' </summary>
    Private Sub aralgusaraksts21_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo Error_

30:     eArgs.EOF = False
50:     If dread.Read = False Then
60:         eArgs.EOF = True
            ' Closing the reader before disposing the command frees both once the last row is
            ' read.
            dread.Close()
            cmd.Dispose()
70:         Exit Sub
        End If
110:    Fields.Item("2").Value = CStr(dread.Item("PK"))
130:    Fields.Item("4").Value = CStr(dread.Item("VU"))
140:    Fields.Item("5").Value = CDate(dread.Item("DMG"))
150:    Fields.Item("6").Value = CStr(dread.Item("ZK"))

9000:   Exit Sub
' Setting EOF to True stops further fetches after a failure.
Error_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName + "." + Reflection.MethodBase.GetCurrentMethod.Name, "FetchData", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
9060:   eArgs.EOF = True
        ' The null checks matter because DataInitialize may have failed before dread or cmd was
        ' created.
        If dread IsNot Nothing Then dread.Close()
        If cmd IsNot Nothing Then cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Page setup is delegated to arDruka.arSetPortrets, which receives this report instance.
    ''' </summary>
    Private Sub aralgusaraksts21_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo Error_

100:    Zalktis_Citi.arDruka.arSetPortrets(Me)

        Exit Sub
Error_:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Reflection.MethodBase.GetCurrentMethod.DeclaringType.FullName + "." + Reflection.MethodBase.GetCurrentMethod.Name, "ReportStart", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
