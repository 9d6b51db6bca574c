''' <summary>
''' Edits sets of reusable text templates, one set per document field chosen in Combo1, with each
''' template on its own row of IGrid1. Each combo index maps to a key prefix, and each row number is
''' appended to that prefix to form a storage key: Nolasit reads those keys into the grid, and
''' saglabat writes every row back. The Load handler must build the grid's column and rows before it
''' sets Combo1.SelectedIndex, because that assignment fires SelectedIndexChanged, which calls
''' Nolasit. After that, every committed cell edit saves the whole current set.
''' </summary>
Friend Class frmtekstusagatves
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switching category discards nothing, because each edit was already saved when it was
    ''' committed; the grid is simply refilled from the new prefix.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
10:     On Error GoTo ErrorHandler

30:     Nolasit()

9000:   Exit Sub
' Erl() passes the numbered line that failed. Err.Clear then swallows the error, so the form stays
' open.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Name, "Combo1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()

    End Sub
    Private Sub frmtekstusagatves_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler

20:     If System.Windows.Forms.FormWindowState.Normal = WindowState Then
            ' The form is resized only in the Normal state, so a maximized or minimized window is
            ' left alone. For example, an 1000×800 parent gives an 850×650 form at the origin.
            SetBounds(0, 0, ParentForm.Width - 150, ParentForm.Height - 150)
        End If
100:    IGrid1.Rows.Clear()
110:    IGrid1.Cols.Add("1", "Tekstu sagatves", 1000)
120:    IGrid1.Rows.Count = Tekstu_Sagatves_Daudzums

200:    Combo1.Items.Clear()
210:    Combo1.Items.Insert(0, ("Kases izdevumu orderim - ""Pamatojums"""))
220:    Combo1.Items.Insert(1, ("Kases izdevumu orderim - ""Pielikumā"""))
230:    Combo1.Items.Insert(2, ("Kases ieņēmumu orderim - ""Pamatojums"""))
240:    Combo1.Items.Insert(3, ("Kases ieņēmumu orderim - ""Pielikumā"""))
250:    Combo1.Items.Insert(4, ("Ienāk. bankas dokumentam - ""Pamatojums"""))
260:    Combo1.Items.Insert(5, ("Izej. bankas dokumentam - ""Pamatojums"""))
270:    Combo1.Items.Insert(6, ("Grāmatojumam - ""Pamatojums"""))
280:    Combo1.Items.Insert(7, ("Maksājuma uzdevumam - ""Pamatojums"""))
281:    Combo1.Items.Insert(8, ("Rēķinā un PPR - ""Apmaksa"""))
282:    Combo1.Items.Insert(9, ("Rēķinā un PPR - ""Transportl. reg.nr."""))
283:    Combo1.Items.Insert(10, ("Rēķinā un PPR - ""Šoferis"""))
284:    Combo1.Items.Insert(11, ("Avansa norēķinā - ""Pamatojums"""))
285:    Combo1.Items.Insert(12, ("A/m ceļazīmēs - ""Maršruts"""))
286:    Combo1.Items.Insert(13, ("A/m ceļazīmēs - ""Pamatojums"""))
287:
300:    Combo1.SelectedIndex = 0

9000:   Exit Sub
' A failure here is logged and cleared, so the form can still open only partly set up.
ErrorHandler:
9030:   Zalktis_Citi.ErrorSystem.Kluda(Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' The rows are always written as one set, so every row of the category is saved even if only
    ''' one cell changed.
    ''' </summary>
    Private Sub saglabat()
10:     On Error GoTo ErrorHandler

20:     Cursor = Cursors.WaitCursor

30:     Dim AA As String
        ' mm is the row index, and it is also the numeric suffix of each key.
        Dim mm As Int32
40:     Select Case Combo1.SelectedIndex
            Case Is = 0
60:             AA = "txtkizopamat"
70:
            Case Is = 1
80:             AA = "txtkizopielik"
90:
            Case Is = 2
100:            AA = "txtkieopamat"
110:
            Case Is = 3
120:            AA = "txtkieopielik"
130:
            Case Is = 4
140:            AA = "txtiebdpamat"
150:
            Case Is = 5
160:            AA = "txtizbdpamat"
170:
            Case Is = 6
180:            AA = "txtgrampamat"
190:
            Case Is = 7
200:            AA = "txtmupamat"
201:
            Case Is = 8
202:            AA = "txtrekinsapmaksa"
203:
            Case Is = 9
204:            AA = "txtrekinstransp"
205:
            Case Is = 10
206:            AA = "txtrekinssoferis"
207:
            Case Is = 11
208:            AA = "txtavanspamatojums"
209:
            Case Is = 12
210:            AA = "txtACdetalamarsruts"
211:
            Case Is = 13
212:            AA = "txtACdetalapamatojums"
213:
214:
215:
            ' This is reached when SelectedIndex is -1, meaning nothing is selected. The cursor is
            ' reset before the message, and nothing is saved.
            Case Else
220:            Cursor = Cursors.Default
230:            MessageBox.Show("Nepareizs programmkods (frmtekstusagatves> sub saglabāt> case else> case:" & CStr(Val(Combo1.Tag)), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
240:            Exit Sub
        End Select

300:    For mm = 0 To Tekstu_Sagatves_Daudzums - 1
310:        Zalktis_DB.DatuIevade.SetAtslega(AA & Trim(Str(mm)), Trim(IGrid1.Cells(mm, 0).Value))
320:
        Next mm
330:    Cursor = Cursors.Default
9000:   Exit Sub
' The cursor is restored first, so a failed save does not leave the wait cursor showing.
ErrorHandler:
9020:   Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Name, "Sub Saglabat", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Trim(Str(mm)) removes the leading space that Str adds to non-negative numbers. For example,
    ''' category 1, row 3 reads the key "txtkizopielik3".
    ''' </summary>
    Private Sub Nolasit()
10:     On Error GoTo ErrorHandler

20:     Cursor = Cursors.WaitCursor

30:     Dim AA As String
31:     Dim mm As Int32
40:     Select Case Combo1.SelectedIndex
            Case Is = 0
60:             AA = "txtkizopamat"
70:
            Case Is = 1
80:             AA = "txtkizopielik"
90:
            Case Is = 2
100:            AA = "txtkieopamat"
110:
            Case Is = 3
120:            AA = "txtkieopielik"
130:
            Case Is = 4
140:            AA = "txtiebdpamat"
150:
            Case Is = 5
160:            AA = "txtizbdpamat"
170:
            Case Is = 6
180:            AA = "txtgrampamat"
190:
            Case Is = 7
200:            AA = "txtmupamat"
201:
            Case Is = 8
202:            AA = "txtrekinsapmaksa"
203:
            Case Is = 9
204:            AA = "txtrekinstransp"
205:
            Case Is = 10
206:            AA = "txtrekinssoferis"
207:
            Case Is = 11
208:            AA = "txtavanspamatojums"
209:
            Case Is = 12
210:            AA = "txtACdetalamarsruts"
211:
            Case Is = 13
212:            AA = "txtACdetalapamatojums"
213:
214:
215:
            ' With no selection the grid is left as it was, and the Sub exits.
            Case Else
220:            MessageBox.Show("Nepareizs programmkods (frmtekstusagatves> sub saglabāt> case else> case:" & CStr(Val(Combo1.Tag)), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
230:            Exit Sub
        End Select

300:    For mm = 0 To Tekstu_Sagatves_Daudzums - 1
310:        IGrid1.Cells(mm, 0).Value = Trim(Zalktis_DB.DatuIegūšana.GetAtslega(AA & Trim(Str(mm))))
320:
        Next mm
410:    Cursor = Cursors.Default
9000:   Exit Sub
' The cursor is restored first, and the read error is logged and cleared.
ErrorHandler:
9020:   Cursor = Cursors.Default
9030:   Zalktis_Citi.ErrorSystem.Kluda(Name, "Sub Nolasit", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The form becomes an MDI child of frmMain, which is shown so the child has a visible
        ' container.
        MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub IGrid1_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid1.AfterCommitEdit
        ' Saving on every commit keeps storage in step with the grid, so changing the combo
        ' selection cannot lose edits.
        saglabat()
    End Sub
End Class
