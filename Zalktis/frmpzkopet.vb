' Lets the user pick one of five target forms: each button passes its form to ParaditF, calls that
' form's Uzstādījumi with this form's Tag converted to an integer, then closes this form. The Tag
' must hold a number-convertible value before any button is clicked. Every handler sends failures
' to ErrorSystem.Kluda with the form name, handler name and the numeric line label returned by
' Erl, so the failing step can be found.
Imports Zalktis.Zalktis_Citi

Friend Class frmpzkopet



	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
10:
		On Error GoTo ErrorHandler
100: 
		ParaditF(frmpz11)
110: 
		' CInt(Me.Tag) raises an error when Tag is Nothing or not numeric; control then jumps to
		' ErrorHandler, skipping Close, so this form stays open.
		frmpz11.Uzstādījumi(CInt(Me.Tag))
120: 
		Me.Close()
		Exit Sub
ErrorHandler:
9120:
        ' Restores the default cursor in case the failing step left it changed, before the error
        ' is reported.
        Cursor.Current = Cursors.Default
9130:
        ErrorSystem.Kluda(Me.Name, "Command1_click", Erl(), Err.Number, Err.Source, Err.Description)
9140:
		' Clearing Err ends the handler without rethrowing, so the click simply returns to the
		' caller.
		Err.Clear()
	End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
10:
        On Error GoTo ErrorHandler
100:    ParaditF(frmpz12)
110:    frmpz12.uzstādījumi(CInt(Me.Tag))
120:    Me.Close()
        Exit Sub
ErrorHandler:
9120:
        Cursor.Current = Cursors.Default
9130:
        ErrorSystem.Kluda(Me.Name, "Command2_click", Erl(), Err.Number, Err.Source, Err.Description)
9140:
        Err.Clear()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
10:
        On Error GoTo ErrorHandler
100:    ParaditF(frmpz13)
120:    frmpz13.uzstādījumi(CInt(Me.Tag))
130:    Me.Close()
        Exit Sub
ErrorHandler:
9120:
        Cursor.Current = Cursors.Default
9130:
        ErrorSystem.Kluda(Me.Name, "Command3_click", Erl(), Err.Number, Err.Source, Err.Description)
9140:
        Err.Clear()
    End Sub

	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
10:
		On Error GoTo ErrorHandler
100: 
		ParaditF(frmpz14)
110: 
		frmpz14.uzstādījumi(CInt(Me.Tag))
120: 
		Me.Close()
		Exit Sub
ErrorHandler:
9120:
        Cursor.Current = Cursors.Default
9130:
        ErrorSystem.Kluda(Me.Name, "Command4_click", Erl(), Err.Number, Err.Source, Err.Description)
9140:
		Err.Clear()
	End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
10:
        On Error GoTo ErrorHandler
100:    ParaditF(frmpz15)
110:    frmpz15.Uzstādījumi(CInt(Me.Tag))
120:    Me.Close()
        Exit Sub
ErrorHandler:
9120:
        Cursor.Current = Cursors.Default
9130:
        ErrorSystem.Kluda(Me.Name, "Command5_Click", Erl(), Err.Number, Err.Source, Err.Description)
9140:
        Err.Clear()
    End Sub

   
    Private Sub frmpzkopet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
10:
        On Error GoTo ErrorHandler
100:

        Exit Sub
ErrorHandler:
9120:
        Cursor.Current = Cursors.Default
9130:
        ErrorSystem.Kluda(Me.Name, "frmpzkopet_LostFocus", Erl(), Err.Number, Err.Source, Err.Description)
9140:
        Err.Clear()
    End Sub
End Class
