' Refills three combo boxes each time the form is activated, using stored template texts read by
' numbered keys. Each box follows the same sequence: keep its current text, clear the items, add
' every non-blank stored value, add a single space if nothing was found, then put the kept text
' back. The kluda counter is advanced step by step through the work, and any exception is logged
' without being rethrown.
Option Strict Off
Option Explicit On

Imports iGrid = TenTec.Windows.iGridLib.iGrid
Imports iGFormat = TenTec.Windows.iGridLib.iGFormat

Partial Friend Class frmpz15
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 

	''' <summary>
	''' Activated fires every time the form regains focus, so the template lists are re-read on each
	''' return to the form.
	''' </summary>
	Private Sub Frmpz15_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Dim kluda As Integer
        Try
            kluda = 100

            Dim teksts As String

            kluda = 1200
            ' The typed or selected text is kept before Clear so that it survives the rebuild.
            teksts = Combo5.Text
            kluda = 1210
            Combo5.Items.Clear()
            kluda = 1220
            Dim i As Integer
            Dim txt As String
            For i = 0 To Globals.Tekstu_Sagatves_Daudzums - 1
                kluda = 1230
                ' Str(3) gives " 3" and Trim removes the space, so the key becomes
                ' "txtrekinsapmaksa3"; blank values are skipped, so gaps in numbering add no
                ' items.
                txt = Trim(Zalktis_DB.DatuIegūšana.GetAtslega(("txtrekinsapmaksa" + Trim(Str(i)))))
                kluda = 1240
                If txt <> "" Then Combo5.Items.Add((txt))
                kluda = 1250
            Next i
            kluda = 1260
            kluda = 1270
            ' The single-space item keeps the list from being empty when no templates are stored.
            If Combo5.Items.Count = 0 Then Combo5.Items.Add((" "))
            kluda = 1280
            kluda = 1290
            ' The kept text is restored even if it is not among the reloaded items.
            Combo5.Text = teksts
            kluda = 1300
            teksts = Combo6.Text
            kluda = 1310
            Combo6.Items.Clear()
            kluda = 1320
            For i = 0 To Globals.Tekstu_Sagatves_Daudzums - 1
                kluda = 1330
                ' This is the same rebuild, using the "txtrekinstransp" key prefix.
                txt = Trim(Zalktis_DB.DatuIegūšana.GetAtslega(("txtrekinstransp" + Trim(Str(i)))))
                kluda = 1340
                If txt <> "" Then Combo6.Items.Add((txt))
                kluda = 1350
            Next i
            kluda = 1360
            kluda = 1370
            If Combo6.Items.Count = 0 Then Combo6.Items.Add((" "))
            kluda = 1380
            kluda = 1390
            Combo6.Text = teksts
            kluda = 1400
            teksts = Combo7.Text
            kluda = 1410
            Combo7.Items.Clear()
            kluda = 1420
            For i = 0 To Globals.Tekstu_Sagatves_Daudzums - 1
                kluda = 1430
                ' This is the same rebuild, using the "txtrekinssoferis" key prefix.
                txt = Trim(Zalktis_DB.DatuIegūšana.GetAtslega(("txtrekinssoferis" + Trim(Str(i)))))
                kluda = 1440
                If txt <> "" Then Combo7.Items.Add((txt))
                kluda = 1450
            Next i
            kluda = 1460
            kluda = 1470
            If Combo7.Items.Count = 0 Then Combo7.Items.Add((" "))
            kluda = 1480
            kluda = 1490
            Combo7.Text = teksts

        Catch ex As Exception

            Cursor.Current = Cursors.Default
            ' The cursor is reset and the error is logged, and the form stays open with whatever
            ' lists were filled before the failure.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)

        End Try
    End Sub

End Class
