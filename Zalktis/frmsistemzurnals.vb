''' <summary>
''' Shows the rows of the SistemZurnals table in a read-only grid, highest SistemzurnalsID first, as
''' a child window of frmMain. On load it adds four columns and fills one grid row per data row
''' between BeginUpdate and EndUpdate, then sizes columns and rows to their content. Any error goes
''' to Zalktis_Citi.ErrorSystem.Kluda, with the last line label reached.
''' </summary>
Friend Class frmsistemzurnals
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Setting MdiParent opens this form inside frmMain, and showing frmMain makes that
        ' container visible.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub
    Private Sub frmsistemzurnals_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

10:     On Error GoTo ErrorHandler
20:
100:    IGrid1.Cols.Add("1", "Numurs")
110:    IGrid1.Cols.Add("2", "Datums")
120:    IGrid1.Cols.Add("3", "Lietotājs")
130:    IGrid1.Cols.Add("4", "Darbība")

140:    IGrid1.ReadOnly = True
150:    IGrid1.RowMode = True
160:    IGrid1.Cols("2").CellStyle.FormatString = "{0:dd.MM.yyyy HH.mm.ss}"

170:    IGrid1.BeginUpdate()

200:    Dim DT As DataTable = Zalktis_DAL.DAL.GetDataTable(Me.Name & " Load;200", "SELECT * FROM SistemZurnals ORDER BY  SistemzurnalsID DESC")
210:    For Each DR As DataRow In DT.Rows
220:        IGrid1.Rows.Add()
230:        IGrid1.Cells(IGrid1.Rows.Count - 1, "1").Value = CInt(DR("SistemzurnalsID"))

240:        IGrid1.Cells(IGrid1.Rows.Count - 1, "2").Value = CDate(DR("Sistemdatums"))

250:        IGrid1.Cells(IGrid1.Rows.Count - 1, "3").Value = CStr(DR("Lietotajs"))

260:        IGrid1.Cells(IGrid1.Rows.Count - 1, "4").Value = CStr(DR("Piezimes"))

280:    Next DR

290:    DT.Dispose()

300:    IGrid1.EndUpdate()
310:    IGrid1.Cols.AutoWidth()
350:    IGrid1.Rows.AutoHeight()


9010:   Exit Sub

' Erl holds the last numbered label reached. From 170 to 299 the grid is still inside BeginUpdate,
' so EndUpdate is called; for example, a failed CDate at 240 gives Erl 240.
ErrorHandler:
9030:   Cursor.Current = Cursors.Default
9035:   If Erl >= 170 AndAlso Erl < 300 Then IGrid1.EndUpdate()
9040:   Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
9050:   Err.Clear()
    End Sub
End Class
