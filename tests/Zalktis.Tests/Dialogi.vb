''' <summary>
''' Answers the program's modal dialogs while a test runs and keeps their texts: a WinForms timer,
''' which ticks inside the dialog's own message loop, closes each one as it opens. A message
''' (MessageBox, DMsg, an input box) is kept as its text; any other window (such as the error window
''' frmzinojums) as "its type: its labels and text boxes". A question (a Yes button) is answered with
''' Atbilde, an input box with the next text of Ievades, a file dialog with the next path of Faili,
''' anything else with OK.
''' </summary>
Friend Class Dialogi
    Implements IDisposable

    Public ReadOnly Teksti As New List(Of String)
    ''' <summary>The paths the next file dialogs (Open, Save As) are answered with, in turn.</summary>
    Public ReadOnly Faili As New Queue(Of String)
    ''' <summary>The texts the next input boxes are answered with, in turn (then OK).</summary>
    Public ReadOnly Ievades As New Queue(Of String)
    ''' <summary>The answer to a question.</summary>
    Public Atbilde As DialogResult = DialogResult.Yes
    Private ReadOnly Redzēts As New Dictionary(Of Form, Date)
    Private WithEvents Taimeris As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub Taimeris_Tick(sender As Object, e As EventArgs) Handles Taimeris.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal Then Continue For
            Dim vadīklas = Visas(f).ToList()
            ' Mono's file dialog: the path goes into its file name box, then its Open/Save button.
            If f.GetType().Name = "DialogForm" AndAlso Faili.Count > 0 Then
                ' Answered once its folder has been listed: the listing thread fails if the dialog is gone.
                If Not Redzēts.ContainsKey(f) Then Redzēts(f) = Date.Now
                If Date.Now - Redzēts(f) < TimeSpan.FromMilliseconds(600) Then Continue For
                vadīklas.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = Faili.Dequeue()
                vadīklas.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                Continue For
            End If
            ' MessageBox keeps its text in a field; DMsg and the input boxes are plain forms.
            Dim teksts = TryCast(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f), String)
            If teksts Is Nothing Then
                teksts = String.Join(" ", vadīklas.Where(Function(t) TypeOf t Is TextBox OrElse TypeOf t Is Label).Select(Function(t) t.Text))
                If f.GetType() IsNot GetType(Form) Then teksts = f.GetType().Name & ": " & teksts
            End If
            Teksti.Add(teksts)
            Dim ievade = vadīklas.OfType(Of TextBox).FirstOrDefault()
            If vadīklas.OfType(Of Button).Any(Function(b) b.DialogResult = DialogResult.Yes OrElse b.Text = "Yes") Then
                f.DialogResult = Atbilde
            ElseIf Ievades.Count > 0 AndAlso ievade IsNot Nothing AndAlso f.AcceptButton IsNot Nothing Then
                ievade.Text = Ievades.Dequeue()
                f.AcceptButton.PerformClick()
            Else
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    Private Shared Function Visas(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Visas(x)))
    End Function

    ''' <summary>Runs a form's handler as the control's event would (sender and arguments unused).</summary>
    Public Shared Sub Izsaukt(f As Form, handler As String)
        f.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, Nothing})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Taimeris.Dispose()
    End Sub

End Class
