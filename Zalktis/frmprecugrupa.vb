' Keeps a grid of product and service groups, which are the Prece rows with PakPreGru = 1, and
' lets the user add, delete and rename them. Load builds the grid's two columns, and the Activated
' handler fills them from the database. Each button handler calls that handler when its change is
' done, so the grid reloads. Errors in every handler go to ErrorSystem.Kluda along with Erl, the
' numbered line that failed.
Option Strict Off
Option Explicit On
Friend Class frmprecugrupa
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Asks for a name and gives up if it is empty; a cancelled InputBox also returns "". It then
	''' probes PrecuPakalpGrupa1, 2 and so on up to 2000 and takes the first ID with no Prece row.
	''' For example, if 1 and 2 exist, PrecuPakalpGrupa3 goes to AddPrece.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10: On Error GoTo ErrorHandler

20:		Dim jsaukums As String = ""
30:		Dim saraksts1 As New OleDb.OleDbCommand("", DBcnn)
40:		Dim jaunpreceid As String = ""
50:		Dim i As Integer

100:    jsaukums = InputBox("Ievadiet jaunu preču grupas nosaukumu !", "")
110:    If jsaukums = "" Then
120:        MessageBox.Show("Nav ievadīts nosaukums!" & vbCrLf & "Mēginiet vēlreiz!", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Stop)
130:        Exit Sub
        End If

200:	For i = 1 To 2000
210:		jaunpreceid = "PrecuPakalpGrupa" & Trim(CStr(i))
220:		saraksts1.CommandText = "SELECT * FROM Prece WHERE PreceID = '" & jaunpreceid & "'"
230:		If IsNothing(saraksts1.ExecuteScalar) Then
240:			Exit For
			End If
280:	Next i

290:	saraksts1.Dispose()

300:    Zalktis_DB.DatuIevade.AddPrece(jaunpreceid, jsaukums, "0", 1, "", "", "", Now, "", "", "", "", 0, 0D)

560:    frmprecugrupa_Activated(Me, New System.EventArgs())


9999: Exit Sub

ErrorHandler: 
10020: Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Command1_Click", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
End Sub

    ''' <summary>
    ''' Column 0 holds the ID and column 1 the name. A MessageBox answer of 6 is DialogResult.Yes.
    ''' The delete runs only when no Hronokont row refers to the group; otherwise the count query
    ''' runs again to report how many rows do. Single quotes in the ID are doubled so the SQL
    ''' literal stays intact.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:     On Error GoTo ErrorHandler

14:     Dim atbilde As Integer
16:     Dim saraksts1 As New OleDb.OleDbCommand("", DBcnn)

20:     If IsNothing(IGrid1.CurRow) Then Exit Sub
40:     atbilde = MessageBox.Show("Vai izdzēst grupas nosaukumu '" & CType(IGrid1.Cells(IGrid1.CurRow.Index, 1).Value, String) & "' no saraksta", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
50:     If atbilde = 6 Then
60:         'Pārbaudīts, vai neeksistē kontējums, kurā ir izmantota šī kontu grupa 
70:         saraksts1.CommandText = "SELECT COUNT(*) FROM Hronokont WHERE PreceID = '" & Replace(CType(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value, String), "'", "''") & "'"
100:        If CInt(saraksts1.ExecuteScalar) > 0 Then
110:            atbilde = saraksts1.ExecuteScalar
130:            MessageBox.Show("Šo preci vai pakalpojumu nevar izdzēst, jo ar to ir saistīti " & atbilde & " kontējumi.", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Stop)
140:        Else       
160:         Zalktis_DB.Apkope.SQLizpilde("DELETE FROM Prece WHERE PreceID = '" & Replace(CType(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value, String), "'", "''") & "'", Me.Name)
180:            frmprecugrupa_Activated(Me, New System.EventArgs())
190:        End If
200:    End If
210:    saraksts1.Dispose()

9999: Exit Sub
ErrorHandler:
10020: Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Command2_Click", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' The InputBox opens with the current name already filled in. An empty reply stops the rename
    ''' before any SQL runs. Quotes in both the new name and the ID are doubled.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
10: On Error GoTo ErrorHandler

20:     Dim jsaukums As String

30:     If IGrid1.Rows.Count = 0 Or IsNothing(IGrid1.CurRow) Then Exit Sub

100:    jsaukums = InputBox("Ievadiet jaunu nosaukumu vecās vietā!", "", CType(IGrid1.Cells(IGrid1.CurRow.Index, 1).Value, String))
110:    If jsaukums = "" Then
120:        MessageBox.Show("Nosaukums nav ievadīts !" & vbCrLf & "Mēģiniet atkārtot!", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Stop)
130:        Exit Sub
        End If

200:    Zalktis_DB.Apkope.SQLizpilde("UPDATE Prece SET Nosaukums = '" & Replace(jsaukums, "'", "''") & "' WHERE PreceID = '" & Replace(CType(IGrid1.Cells(IGrid1.CurRow.Index, 0).Value, String), "'", "''") & "'", Me.Name)
210:    frmprecugrupa_Activated(Me, New System.EventArgs())


9999: Exit Sub

ErrorHandler: 
10020: Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Command3_Click", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
End Sub

''' <summary>
''' Runs each time the form is activated and after every button action, reloading the grid from
''' scratch in name order. Column 0 is filled with PreceID and column 1 with Nosaukums. Then the
''' name column and the row heights are auto-sized.
''' </summary>
Private Sub frmprecugrupa_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
10: On Error GoTo ErrorHandler

15:	Dim saraksts1 As New OleDb.OleDbCommand("", DBcnn)
20:	Dim lasitais As OleDb.OleDbDataReader = Nothing
	' Set while the grid is inside BeginUpdate, so the error handler knows whether EndUpdate is
	' still owed.
	Dim atjauno As Boolean = False

30:	saraksts1.CommandText = "SELECT * FROM Prece WHERE PakPreGru = 1 ORDER BY Nosaukums"
40:	lasitais = saraksts1.ExecuteReader

50:	IGrid1.Rows.Clear()
60:	IGrid1.BeginUpdate()
	atjauno = True

200: Do While lasitais.Read()
210:	IGrid1.Rows.Add()
220:	IGrid1.Cells(IGrid1.Rows.Count - 1, 0).Value = CStr(lasitais("PreceID"))
230:	IGrid1.Cells(IGrid1.Rows.Count - 1, 1).Value = CStr(lasitais("Nosaukums"))
370: Loop
380: lasitais.Close()
385: saraksts1.Dispose()
390: IGrid1.EndUpdate()
	atjauno = False


510: IGrid1.AutoWidthColMode = TenTec.Windows.iGridLib.iGAutoWidthColMode.HeaderAndCells
520: IGrid1.Cols(1).AutoWidth()
530: IGrid1.Rows.AutoHeight()

9999: Exit Sub

ErrorHandler:  
10010: System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	' The reader stays Nothing if ExecuteReader failed, so it is closed only when it was opened.
	If Not lasitais Is Nothing Then lasitais.Close()
	saraksts1.Dispose()
	' Without this, a failure during the fill would leave the grid stuck in update mode.
	If atjauno Then IGrid1.EndUpdate()
10020: Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Activate", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
End Sub

Private Sub frmprecugrupa_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10: On Error GoTo ErrorHandler

20: If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
' The size and position are applied only in the Normal state, which keeps a maximized or minimized
' window as it is.
Me.SetBounds(100, 0, 304, 343)
End If

30: IGrid1.Rows.Clear()
40: IGrid1.ReadOnly = True
60: IGrid1.RowMode = True
70: IGrid1.Cols.Add("1", "PreceID")
' Column "1" is grid column 0 and holds the key that the delete and rename handlers read. It is
' hidden, so only the group name shows.
IGrid1.Cols.Item("1").Visible = False
80: IGrid1.Cols.Add("2", "Preču grupu nosaukums")

9999: Exit Sub
ErrorHandler: 
10010: System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
10020: Call Zalktis_Citi.ErrorSystem.Kluda(Me.Name, "Form_Load", CStr(Erl), CStr(Err.Number), Err.Source, Err.Description)
End Sub

End Class
