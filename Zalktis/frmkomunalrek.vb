' Keeps a list of names stored under numbered keys: "kr0" holds the count and "kr1" to "krN" hold
' one name each, read with GetAtslega and written with SetAtslega. Loading and renaming rebuild
' the list from these keys. Adding appends a name and writes both its key and the new count. The
' open button passes the selected entry's key number to frmkomunalrek1. Keys are 1-based while
' list indices are 0-based, so every handler maps an index with +1.
Option Strict Off
Option Explicit On

Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Friend Class frmkomunalrek

    Private Sub frmkomunalrek_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
10:     On Error GoTo ErrorHandler
100:    ParaditSarakstu()
8900:   Exit Sub
' Errors are passed to Kluda with the form name, a routine label and the line number from Erl.
ErrorHandler:
9000:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Kluda(Me.Name, "Form_Load", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Val turns a missing or non-numeric count into 0, which leaves the list empty; with "kr0" =
    ''' "3" it loads "kr1", "kr2" and "kr3" in that order.
    ''' </summary>
    Private Sub ParaditSarakstu()
10:     On Error GoTo ErrorHandler
100:
101:
102:    List1.Items.Clear()

110:    Dim umSkaits As Integer = Val(GetAtslega("kr0"))

120:    For i As Integer = 1 To umSkaits

130:        List1.Items.Add(GetAtslega("kr" & Trim(i)))

200:    Next

300:    If List1.Items.Count > 0 Then List1.SelectedIndex = 0

8900:   Exit Sub
ErrorHandler:

9030:   Kluda(Me.Name, "ParaditSarakstu", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' The limit check runs before the prompt and passes at exactly 20 items, so a 21st can be
    ''' added. The new item is added to the list before the keys are written because the new count
    ''' names its key: with 3 items the name goes to "kr4" and "kr0" becomes "4".
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
10:     On Error GoTo ErrorHandler
100:    If List1.Items.Count > 20 Then
110:        MessageBox.Show(" Jums ir par daudz komunālās saimniecības ievadīts!", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
120:
        Else
130:        Dim umSaimn As String = InputBox("Ievadiet jaunas komunālās saimniecības nosaukumu," & vbCrLf &
                                             "piemēram, '" & "Upes ielas 98 namu saimniecība" & "'," & vbCrLf &
                                             "'" & "Lielupes mikrorajona kabeļtelevīzija" & "', 'Ievas rajona siltumapgāde'", "Zalktis")

200:        If umSaimn = "" Or Len(umSaimn) < 8 Then
210:            MessageBox.Show("Nav ievadīts jauns vai pārāk īss (<8) nosaukums!", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
220:            Exit Sub
            End If

240:        List1.Items.Add(umSaimn)

250:        SetAtslega("kr" & Trim(List1.Items.Count), umSaimn)
260:        SetAtslega("kr0", Trim(List1.Items.Count))

270:
        End If

8900:   Exit Sub
ErrorHandler:
9000:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Kluda(Me.Name, "ToolStripButton1_Click", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' The selected 0-based index plus one gives the entry's key number, so index 0 opens the
    ''' settings for "kr1".
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
10:     On Error GoTo ErrorHandler

100:    If List1.SelectedIndex = -1 Then Exit Sub

110:    ParaditF(frmkomunalrek1)

130:    frmkomunalrek1.uzstadijumi(List1.SelectedIndex + 1)
8900:   Exit Sub
ErrorHandler:
9010:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Kluda(Me.Name, "ToolStripButton2_Click", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
    ''' <summary>
    ''' Only the selected entry's key is overwritten and the count is left unchanged. The list is
    ''' then reloaded from the keys, which moves the selection back to the first item.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
10:     On Error GoTo ErrorHandler
20:     Dim PN As String

100:    If List1.SelectedIndex = -1 Then Exit Sub

110:    PN = InputBox("Ievadiet labojamās komunālās saimniecības nosaukumu," & vbCrLf &
                        "piemēram, '" & "Upes ielas 98 namu saimniecība" & "'," & vbCrLf &
                        "'" & "Lielupes mikrorajona kabeļtelevīzija" & "', 'Ievas rajona siltumapgāde'", "Zalktis")

200:    If PN = "" Or Len(PN) < 8 Then
210:        MessageBox.Show("Nav ievadīts jauns vai pārāk īss (<8) nosaukums!", "Neizpildāmā operācija", MessageBoxButtons.OK, MessageBoxIcon.Error)
220:        Exit Sub
        End If

250:    SetAtslega("kr" & Trim(List1.SelectedIndex + 1), PN)

260:    ParaditSarakstu()

8900:   Exit Sub
ErrorHandler:
9010:   Me.Cursor = System.Windows.Forms.Cursors.Default
9030:   Kluda(Me.Name, "ToolStripButton3_Click", Erl(), Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub
End Class
