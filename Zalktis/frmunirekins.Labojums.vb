' The switch to editing a loaded entry that Dažādi.AtvertGramatojumu calls and no piece of this window
' held; written as the other document windows (frmkvits, frmpz15) hold it.
Partial Friend Class frmunirekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the window to editing the loaded entry IDE: uzstādījumi only fills the fields (and
    ''' leaves hronoidentifikācija at -1), so without this the save would write a new entry.
    ''' </summary>
    Public Function uzstādītlabojumu(ByRef IDE As Integer) As Integer
10:     On Error GoTo ErrorHandler
20:     Using cmd As New OleDb.OleDbCommand("", DBcnn)
100:        hronoidentifikācija = IDE
110:        Label5.Text = CStr(IDE)
120:        cmd.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & IDE
130:        If Not IsNothing(cmd.ExecuteScalar) Then Label5.Text = CStr(IDE) & ",(Gada nr." & CStr(CInt(cmd.ExecuteScalar)) & ")"
        End Using
210:    Exit Function
ErrorHandler:
230:    Me.Cursor = Cursors.Default
240:    ErrorSystem.Kluda(Me.Name, "uzstādītlabojumu", Erl(), Err.Number, Err.Source, Err.Description)
    End Function

End Class
