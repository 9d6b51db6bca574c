' Partial form class declaring the controls of a form with two grids, three date pickers, two
' combo boxes, labels and print/save buttons, plus a routine that records which Hrono entry the
' form is bound to. Uzstādītlabojumu stores the given ID in a field and shows it in Label5. It
' then looks up that entry's GadaID through the shared DBcnn connection. Any failure resets the
' cursor and is logged instead of being raised.
Partial Friend Class frmpz15
    Inherits System.Windows.Forms.Form

    Public WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid2DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid2DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid2RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents IGrid1DefaultCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents IGrid1DefaultColHdrStyle As TenTec.Windows.iGridLib.iGColHdrStyle
    Friend WithEvents IGrid1RowTextColCellStyle As TenTec.Windows.iGridLib.iGCellStyle
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker3 As System.Windows.Forms.DateTimePicker
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' DBcnn must already be open, or ExecuteScalar throws and the catch logs it.
    ''' </summary>
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents lb_Line As System.Windows.Forms.Label
    Friend WithEvents FLPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btn_Print As System.Windows.Forms.Button
    Friend WithEvents btn_FastPrint As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button

    ''' <summary>
    ''' Holds the HronoID last passed to Uzstādītlabojumu. It is set before the query runs, so it
    ''' keeps the value even when the lookup fails.
    ''' </summary>
    Dim hronoidentifikacija As Integer
    Public Function Uzstādītlabojumu(ByRef IDE As Integer) As Integer
        Try
20:         Using ocmd As New OleDb.OleDbCommand("", DBcnn)
100:            hronoidentifikacija = IDE
110:            Label5.Text = IDE
120:            ocmd.CommandText = "SELECT GadaID FROM Hrono WHERE HronoID = " & IDE
130:            If Not IsNothing(ocmd.ExecuteScalar) Then Label5.Text = IDE & ",(Gada nr." & CInt(ocmd.ExecuteScalar) & ")"
140:
            End Using
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Logs to the FileDbPaz channel with an empty message.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Function
End Class
