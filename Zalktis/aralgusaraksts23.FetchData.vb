' Fills report rows from a shared data reader that is already open, one record per FetchData call,
' numbering the rows from 1. When the reader runs out or any read fails, it ends the report and
' releases dread and cmd. ReportStart only calls arDruka.arSetPortrets on the report.
Imports Zalktis.Zalktis_Citi

Partial Public Class aralgusaraksts23
    Inherits GrapeCity.ActiveReports.SectionReport

    Private Sub aralgusaraksts23_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
10:     On Error GoTo errh
20:     Static i As Integer = 1

30:     eArgs.EOF = False
50:
        If dread.Read = False Then
60:

            eArgs.EOF = True
            dread.Close()
            cmd.Dispose()

70:
            Exit Sub
        End If
100:
        ' Static i keeps its value across calls on this instance, so the rows get 1, 2, 3.
        Me.Fields("1").Value = i
110:

        Me.Fields("2").Value = CStr(dread("PK"))
130:
        Me.Fields("VU").Value = CStr(dread("VU"))
140:
        ' A DBNull value makes CDate or CStr fail, which jumps to errh.
        Me.Fields("5").Value = CDate(dread("DMG"))
150:    Me.Fields("6").Value = CStr(dread("ZK"))
160:    Me.Fields("ValstsKods").Value = CStr(dread("ValstsKods"))
170:    Me.Fields("ProfKods").Value = CStr(dread("ProfKods"))
180:
        i = i + 1
9000:

        Exit Sub
errh:
9030:
        ErrorSystem.Kluda("aralgusaraksts23", "FetchData", Erl, Err.Number, Err.Source, Err.Description)
9040:
        Err.Clear()

9060:
        ' An error ends the report instead of skipping the row.
        eArgs.EOF = True
        If dread IsNot Nothing Then dread.Close()
        If cmd IsNot Nothing Then cmd.Dispose()
    End Sub

    Private Sub aralgusaraksts23_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
10:     On Error GoTo errh

100:    arDruka.arSetPortrets(Me)
        Exit Sub
errh:
9030:   ErrorSystem.Kluda("aralgusaraksts23", "ReportStart", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

End Class
