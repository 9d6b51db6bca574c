' Handles the form's buttons and its Activated event, keeping a grid, several person lists and
' three template combos current. Command4 and Command9 put an ID (or -1) into
' ID_StarpFormu_Pārnese, open frmjklienti and set JauninatKlientuSarakstu. The next Activated sees
' that flag, clears it and rebuilds the person lists from the Personal table once. Every
' activation, flagged or not, also refreshes Label1 from Valkurss and reloads the Combo5, Combo12
' and Combo13 templates from numbered keys.
Option Strict Off
Option Explicit On
Partial Friend Class frmunirekins
	Inherits System.Windows.Forms.Form

	Public WithEvents Combo14 As System.Windows.Forms.ComboBox
	Public WithEvents Combo5 As System.Windows.Forms.ComboBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents txtFields As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Combo13 As System.Windows.Forms.ComboBox
	Public WithEvents Combo12 As System.Windows.Forms.ComboBox
	Public WithEvents Combo6 As System.Windows.Forms.ComboBox

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click


        ' CurRow is Nothing when no row is current, so the handler returns before RemoveAt could
        ' be given a missing index.
        If IsNothing(IGrid1.CurRow) Then Exit Sub

        IGrid1.Rows.RemoveAt(IGrid1.CurRow.Index)

        ' Aprekinat(0) runs after every successful removal.
        Aprekinat(0)
    End Sub

    ''' <summary>
    ''' When ComboBox1 has no selection, -1 is passed to frmjklienti; otherwise the selected entry's
    ''' ID is passed.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
10:     On Error GoTo ErrorHandler

20:     If ComboBox1.SelectedIndex = -1 Then
21:         ID_StarpFormu_Pārnese = -1
30:         Zalktis_Citi.Dažādi.ParaditF(frmjklienti)
34:
        Else
35:         ID_StarpFormu_Pārnese = Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(ComboBox1)
36:         Zalktis_Citi.Dažādi.ParaditF(frmjklienti)
40:
60:
        End If

100:    Me.JauninatKlientuSarakstu = True

430:    Exit Sub
' Erl gives the numbered label that was last passed, so Kluda can report where the error happened.
ErrorHandler:
460:    Call Zalktis_Citi.ErrorSystem.Kluda(Name, "Command4_Click", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Opens frmtekstusagatves and sets its Combo1 to index 8, which the code list below assigns to
    ''' the contact-person templates.
    ''' </summary>
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
10:     On Error GoTo ErrorHandler

        Dim lRet As Long

20:     Zalktis_Citi.Dažādi.ParaditF(frmtekstusagatves)

        '0 - manageris
        '1 - saņēmējs
        '2 - Sūtitājs
        '3 - 1-ais parakstītājs
        '4 - 2-ais parakstītājs
        '5 - Iestādes nosaukums
        '6 - Iestādes adrese
        '7 - Iestādes kājene
        '8 - Pret.persona
        '9 - Īpaši norādījumi

50:     frmtekstusagatves.Combo1.SelectedIndex = 8

9000:   Exit Sub
' Unlike Command4, this handler clears Err after reporting.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(Name, "Command5_Click", Erl, Err.Number, Err.Source, Err.Description)
9040:   Err.Clear()
    End Sub

    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click

        ' Replaces whatever txtFields held with the result of GetDokumentaNumuru(17, "").
        Me.txtFields.Text = Zalktis_DB.DatuIegūšana.GetDokumentaNumuru(17, "")

    End Sub


    Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
        Try

            ' Command9 always passes -1, so frmjklienti opens with no ID chosen.
            ID_StarpFormu_Pārnese = -1

            Zalktis_Citi.Dažādi.ParaditF(frmjklienti)

            Me.JauninatKlientuSarakstu = True
        Catch ex As Exception
            ' Errors are only logged to the FileDbPaz channel, not shown.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "", Zalktis_Ex.Logs.Channels.FileDbPaz)
        End Try
    End Sub

    Private Sub frmunirekins_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
10:     On Error GoTo ErrorHandler
20:
30:     Dim ID_StarpFormu_Pagajušais As Integer = -1
31:
        ' Clearing Combo6 loses its selection, so the old index is kept here and restored only if
        ' it still fits the rebuilt list.
        Dim Combo6_SelectedIndex_TmpStore As Integer
        Dim RSrekins As OleDb.OleDbDataReader = Nothing
        Dim RS As OleDb.OleDbDataReader = Nothing
        Dim tmpID As String
        Dim i As Integer

        ' SqlCns holds no SQL here; it saves the Combo12 and Combo13 text so a typed value
        ' survives the item reload.
        Dim SqlCns As String

40:     Using SqlCmd As New OleDb.OleDbCommand("", DBcnn)
50:
90:         If Me.JauninatKlientuSarakstu = True Then

91:             Me.JauninatKlientuSarakstu = False

100:            If Not Me.ComboBox1.SelectedIndex = -1 Then
                    ' The previously selected person's ID is reselected by SetComboIerakstsID
                    ' after the list is rebuilt.
                    ID_StarpFormu_Pagajušais = Zalktis_Citi.ComboIeraksts.IegūtComboIerakstsID(ComboBox1)
130:
                End If

901:            Combo6_SelectedIndex_TmpStore = Combo6.SelectedIndex

1000:           SqlCmd.CommandText = "SELECT PersonalID, Name, Vards, Tips FROM Personal WHERE Tips < 5 ORDER BY Name"

1001:           RSrekins = SqlCmd.ExecuteReader

1011:           Me.Combo6.Items.Clear()
1012:           Me.Combo14.Items.Clear()

1017:           Me.ComboBox1.Items.Clear()

1013:           Me.Combo6.Items.Add(New Zalktis_Citi.ComboIeraksts(-1, ""))
1015:           Me.Combo14.Items.Add(New Zalktis_Citi.ComboIeraksts(-1, ""))

1018:           Do While RSrekins.Read = True

1019:               Me.ComboBox1.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(RSrekins("PersonalID")), CStr(RSrekins("Name")) & " " & CStr(RSrekins("Vards"))))

1061:               Me.Combo6.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(RSrekins("PersonalID")), CStr(RSrekins("Name")) & " " & CStr(RSrekins("Vards"))))

1082:               If CInt(RSrekins("Tips")) = KlientsTipi.Darbinieks Then
1083:                   Me.Combo14.Items.Add(New Zalktis_Citi.ComboIeraksts(CInt(RSrekins("PersonalID")), CStr(RSrekins("Name")) & " " & CStr(RSrekins("Vards"))))
1085:
                    End If
1100:
                Loop

1110:           RSrekins.Close()
                ' Each Personal row with Tips below 5 goes into ComboBox1 and Combo6, and only
                ' Darbinieks rows also go into Combo14. Combo6 and Combo14 start with a blank -1
                ' entry, so index 0 is the blank. For example, with 4 rows the rebuilt Combo6 has
                ' 5 items; a stored index of 5 is then skipped, while -1 or 0 to 4 is restored.
                RSrekins = Nothing

1035:           Zalktis_Citi.ComboIeraksts.SetComboIerakstsID(ComboBox1, ID_StarpFormu_Pagajušais)


1121:           If Combo6_SelectedIndex_TmpStore < Combo6.Items.Count Then Combo6.SelectedIndex = Combo6_SelectedIndex_TmpStore
1122:           Combo14.SelectedIndex = 0
1123:
            End If
1125:
        End Using



1130:   Me.Label1.Text = Zalktis_DB.DatuIegūšana.Valkurss(Me.Combo3.Text, Me.DateTimePicker1.Value)
1199:
1210:   Me.Combo5.Items.Clear()

1220:   For i = 0 To Tekstu_Sagatves_Daudzums - 1
1230:       tmpID = Trim(Zalktis_DB.DatuIegūšana.GetAtslega("txtrekinsapmaksa" & Trim(Str(i))))
1240:       If tmpID <> "" Then Me.Combo5.Items.Add(tmpID)
1250:   Next i
1260:
1270:   If Me.Combo5.Items.Count = 0 Then Me.Combo5.Items.Add(" ")
1280:

1300:   SqlCns = Me.Combo12.Text

1310:   Me.Combo12.Items.Clear()

1320:   For i = 0 To Tekstu_Sagatves_Daudzums - 1
1330:       tmpID = Trim(Zalktis_DB.DatuIegūšana.GetAtslega("txtrekinstransp" & Trim(Str(i))))
1340:       If tmpID <> "" Then Me.Combo12.Items.Add(tmpID)
1350:   Next i
1360:
1370:   If Me.Combo12.Items.Count = 0 Then Me.Combo12.Items.Add(" ")
1380:

1390:   Me.Combo12.Text = SqlCns

1400:   SqlCns = Me.Combo13.Text

1410:   Me.Combo13.Items.Clear()
1420:   For i = 0 To Tekstu_Sagatves_Daudzums - 1
1430:       tmpID = Trim(Zalktis_DB.DatuIegūšana.GetAtslega("txtrekinssoferis" & Trim(Str(i))))
1440:       If tmpID <> "" Then Me.Combo13.Items.Add(tmpID)
1450:   Next i
1460:
1470:   If Me.Combo13.Items.Count = 0 Then Me.Combo13.Items.Add(" ")
1480:

1490:   Me.Combo13.Text = SqlCns

9000:   Exit Sub
' A failure while reading can leave the reader open, so it is closed here if it is still open.
ErrorHandler:
9030:   Call Zalktis_Citi.ErrorSystem.Kluda(Name, "Form_Activate", Erl, Err.Number, Err.Source, Err.Description)
        If RSrekins IsNot Nothing AndAlso Not RSrekins.IsClosed Then RSrekins.Close()
        RSrekins = Nothing

    End Sub

End Class
