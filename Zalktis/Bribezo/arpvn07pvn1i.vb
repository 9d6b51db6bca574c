Imports Zalktis
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Namespace Global.Bribezo
Partial Public Class arpvn07pvn1i : Inherits GrapeCity.ActiveReports.SectionReport


	Public Sub New()
	MyBase.New()
		Me.InitializeComponent()
	End Sub


	'NOTA: el siguiente procedimiento es necesario para el Diseñador de informes
	'Se puede modificar utilizando el Diseñador de informes. 
	'No lo modifique con el editor de código.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
		End If
		' Always hands off to the base report, whatever the value of disposing, so its resources
		' get released.
		MyBase.Dispose(disposing)
	End Sub
End Class
End Namespace
