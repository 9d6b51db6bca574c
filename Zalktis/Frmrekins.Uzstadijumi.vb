' Loads a stored document of type 8 or 9 into the invoice form, resets the form for a new
' document, and fills default debit and credit accounts when the invoice type changes. Uzstādījumi
' reads the Hrono and Hronokont join for one HronoID into the header controls. It puts Hronokont
' Tips 1 lines into IGrid1 and Tips 2 and 3 lines into IGrid2 rows 0 and 2, reads PZrekviziti into
' the transport and agent fields, and then calls Aprekinat(100). Setting cb_InvoiceTips raises
' cb_SelectedIndexChanged when the selection changes, which writes default accounts before the
' stored lines overwrite them. UzliktPVNnoklusējumakontējumu builds its settings keys from the
' Postenis value held in IGrid2 row 2.
Imports Zalktis.Zalktis_Ex
Imports Zalktis.Zalktis_Citi
Imports Zalktis.Zalktis_DB

Partial Friend Class Frmrekins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Positioned by the AgentsID column of PZrekviziti through ComboIeraksts.SetComboIerakstsID,
    ''' not by its text.
    ''' </summary>
    Public WithEvents cb_Agent As ComboBox
    ''' <summary>
    ''' Receives the ProjektsID column of PZrekviziti as text, separate from cb_Project, which gets
    ''' the Hrono project.
    ''' </summary>
    Public WithEvents Text4 As TextBox
    Public WithEvents Text5 As TextBox
    Public WithEvents Text3 As TextBox
    Public WithEvents Combo13 As ComboBox
    ''' <summary>
    ''' Filled from the Automarka column of PZrekviziti as free text.
    ''' </summary>
    Public WithEvents Combo12 As ComboBox
    ''' <summary>
    ''' Positioned by the TransportspersonalID column of PZrekviziti.
    ''' </summary>
    Public WithEvents cbx_Carrier As ComboBox
    ''' <summary>
    ''' Checked only when the Kontets column of the first joined row equals 1.
    ''' </summary>
    Public WithEvents Check1 As CheckBox

    ''' <summary>
    ''' The not-found, wrong-type and error exits leave the default Integer value, so every path
    ''' returns 0. When Cena is 0 but the quantity is not, the item price is Summa / DDaudzums times
    ''' 10000, passed through Apalot and multiplied by 0.0001; for example, Summa 10 and quantity 4
    ''' send 25000 into Apalot. Summa restores the pre-discount amount from SummaVAL. With Atlaide
    ''' 10 and SummaVAL 90 it is 90 / 0.9 = 100 before Apalot. Atlaide 100 uses quantity times price
    ''' instead, which avoids dividing by zero, and Atlaide 0 copies SummaVAL.
    ''' </summary>
    Public Function Uzstādījumi(ByRef IDE As Integer) As Integer
10:     On Error GoTo Label1
30:
        ' Declared outside the Using block so the Label1 handler can still close it. The joined
        ' query is re-executed rather than rewound because a data reader only moves forward, and
        ' each reader is closed before the next ExecuteReader on the same command.
        Dim reader As OleDb.OleDbDataReader
31:     Using SQL As New OleDb.OleDbCommand("", DBcnn)
32:
40:        SQL.CommandText = "SELECT * FROM Hrono, Hronokont WHERE Hrono.HronoID = Hronokont.HronoID AND Hrono.HronoID = " & IDE & " ORDER BY HronokontID"
41:        reader = SQL.ExecuteReader
50:        If reader.Read = False Then
60:            reader.Close()
70:            SQL.Dispose()
80:            MessageBox.Show("Totāla kļūda ! Nav tādas HronoID", "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
90:            Exit Function
91:        End If
200:        If CInt(reader("Hrono.Tips")) >= 8 And CInt(reader("Hrono.tips")) <= 9 Then
210:            cb_InvoiceTips.SelectedValue = CInt(reader("Hrono.Tips"))
240:        Else
250:            reader.Close()
260:            SQL.Dispose()
270:            MessageBox.Show("Forma 'frmrekins' nepieņem citu tipu grāmatojumus !!!!!", "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
280:            Me.Close()
                ' Closes the form and leaves without loading anything, because only Hrono Tips 8
                ' and 9 are accepted.
                Exit Function
290:        End If

300:        Application.DoEvents()
310:        DateTimePicker1.Value = reader("Datums")

362:        If IsDBNull(reader("Dateterm")) Then
363:            DateTimePicker2.Value = Date.Now
364:            DateTimePicker2.Checked = False
365:        ElseIf CDate(reader("Dateterm")).ToString("ddMMyyyy") = "01011900" Then
366:            DateTimePicker2.Value = Date.Now
367:            DateTimePicker2.Checked = False
            Else
368:            DateTimePicker2.Value = reader("Dateterm")
369:            DateTimePicker2.Checked = True
370:        End If
371:        tb_DocNr.Text = reader("DocNr")

380:        cb_Serial.Text = reader("Hrono.Rezerve1")

390:        cb_ApmaksasKartiba.Text = reader("Hrono.Rezerve2")

400:        cb_PrintTemplate.SelectedIndex = Val(reader("Hrono.Rezerve3"))

410:        cb_CurrencyCode.Text = reader("Valutaskods")

420:        cb_DokName.Text = reader("DocName")

500:        cbx_Klients.SelectedValue = CInt(reader("PersonalID"))
            ' This combo takes the Hrono project ID, while the PZrekviziti ProjektsID later goes
            ' into Text4 as text.
            cb_Project.SelectedValue = CInt(reader("ProjektsID"))

555:        Application.DoEvents()

560:        cb_izsniegsVieta.Text = reader("Fadr")
570:        cb_SanemsVieta.Text = reader("Kadr")
580:        txt_Note.Text = reader("Pamatojums")

590:        reader.Close()
600:        reader = SQL.ExecuteReader

670:        IGrid1.Rows.Clear()
680:        Do While reader.Read = True
690:            If CInt(reader("Hronokont.Tips")) = 1 Then
700:                IGrid1.Rows.Add()
701:                IGrid1.Cells((IGrid1.Rows.Count - 1), "Kods").Value = CStr(reader("Hronokont.Rezerve3"))
710:                IGrid1.Cells((IGrid1.Rows.Count - 1), "Nosaukums").Value = CStr(reader("Text"))
720:                IGrid1.Cells((IGrid1.Rows.Count - 1), "Vieniba").Value = CStr(reader("Hronokont.Rezerve2"))
721:                IGrid1.Cells((IGrid1.Rows.Count - 1), "Daudzums").Value = CDec(reader("DDaudzums"))
722:                If CDec(reader("DDaudzums")) = 0 Then
723:                    IGrid1.Cells((IGrid1.Rows.Count - 1), "Cena").Value = CDec(reader("Cena"))
725:                Else
730:                    If CDbl(reader("Cena")) = 0 Then
731:                        IGrid1.Cells((IGrid1.Rows.Count - 1), "Cena").Value = Dažādi.Apalot(CDec(reader("Summa")) / CDec(reader("DDaudzums")) * 10000) * 0.0001D
732:                    Else
733:                        IGrid1.Cells((IGrid1.Rows.Count - 1), "Cena").Value = CDec(reader("Cena"))
734:                    End If
735:                End If
740:                IGrid1.Cells((IGrid1.Rows.Count - 1), "Atlaide").Value = Dažādi.CipTxtToDec(CStr(reader("Hronokont.Rezerve1")))
750:                IGrid1.Cells((IGrid1.Rows.Count - 1), "SummaVAL").Value = CDec(reader("Summa"))
751:                If CDec(IGrid1.Cells((IGrid1.Rows.Count - 1), "Atlaide").Value) = 100 Then
752:                    IGrid1.Cells((IGrid1.Rows.Count - 1), "Summa").Value = Dažādi.Apalot(CDec(IGrid1.Cells((IGrid1.Rows.Count - 1), "Daudzums").Value) * CDec(IGrid1.Cells((IGrid1.Rows.Count - 1), "Cena").Value))
753:                ElseIf CDec(IGrid1.Cells((IGrid1.Rows.Count - 1), "Atlaide").Value) = 0 Then
754:                    IGrid1.Cells((IGrid1.Rows.Count - 1), "Summa").Value = IGrid1.Cells((IGrid1.Rows.Count - 1), "SummaVAL").Value
755:                Else
756:                    IGrid1.Cells((IGrid1.Rows.Count - 1), "Summa").Value = Dažādi.Apalot(CDec(IGrid1.Cells((IGrid1.Rows.Count - 1), "SummaVAL").Value) / ((100 - CDec(IGrid1.Cells((IGrid1.Rows.Count - 1), "Atlaide").Value)) * 0.01D))
757:                End If
761:                IGrid1.Cells((IGrid1.Rows.Count - 1), "SummaBIL").Value = CDec(reader("SummaLVL"))

762:                IGrid1.Cells((IGrid1.Rows.Count - 1), "Debets").Value = CStr(reader("DKonts"))
763:                IGrid1.Cells((IGrid1.Rows.Count - 1), "Kredits").Value = CStr(reader("KKonts"))
770:            End If

790:        Loop
800:

810:        reader.Close()
811:        reader = SQL.ExecuteReader
812:        reader.Read()
820:        If CInt(reader("Kontets")) = 1 Then Check1.Checked = True Else Check1.Checked = False

840:        IGrid2.Cells(2, "Postenis").Value = -1
841:        IGrid2.Cells(2, "SummaVAL").Value = 0D
842:        IGrid2.Cells(2, "SummaBIL").Value = 0D
843:        IGrid2.Cells(2, "Debets").Value = ""
844:        IGrid2.Cells(2, "Kredits").Value = ""

845:        reader.Close()
846:        SQL.CommandText = "SELECT * FROM Hrono, Hronokont  WHERE Hronokont.Tips=3 AND Hrono.HronoID = Hronokont.HronoID  AND Hrono.HronoID = " & IDE & " ORDER BY HronokontID"
850:        reader = SQL.ExecuteReader
860:        If reader.Read() = True Then
865:            IGrid2.Cells(2, "Postenis").Value = CInt(Val(reader("Text")))
870:            IGrid2.Cells(2, "SummaVAL").Value = CDec(reader("Summa"))
871:            IGrid2.Cells(2, "SummaBIL").Value = CDec(reader("SummaLVL"))
872:            IGrid2.Cells(2, "Debets").Value = CStr(reader("DKonts"))
873:            IGrid2.Cells(2, "Kredits").Value = CStr(reader("KKonts"))
880:        End If

996:        IGrid2.Cells(0, "SummaVAL").Value = 0D
997:        IGrid2.Cells(0, "SummaBIL").Value = 0D
998:        IGrid2.Cells(0, "Debets").Value = ""
999:        IGrid2.Cells(0, "Kredits").Value = ""
1000:        reader.Close()
1001:        SQL.CommandText = "SELECT * FROM Hrono, Hronokont  WHERE Hronokont.Tips=2 AND Hrono.HronoID = Hronokont.HronoID  AND Hrono.HronoID = " & IDE & " ORDER BY HronokontID"
1010:        reader = SQL.ExecuteReader
1020:        If reader.Read() = True Then
1030:            IGrid2.Cells(0, "SummaVAL").Value = CDec(reader("Summa"))
1031:            IGrid2.Cells(0, "SummaBIL").Value = CDec(reader("SummaLVL"))
1032:            IGrid2.Cells(0, "Debets").Value = CStr(reader("DKonts"))
1033:            IGrid2.Cells(0, "Kredits").Value = CStr(reader("KKonts"))
1040:        End If
1050:        reader.Close()

1100:        SQL.CommandText = "SELECT * FROM PZrekviziti WHERE HronoID = " & IDE
1101:        reader = SQL.ExecuteReader
1110:        If reader.Read() = True Then
1120:            ComboIeraksts.SetComboIerakstsID(cbx_Carrier, CInt(reader("TransportspersonalID")))
1130:            Combo12.Text = reader("Automarka")
1140:            Combo13.Text = reader("Soferis")
1150:            ComboBox2.SelectedIndex = -1
                 ' The selection is cleared just before this, so the previous document's item is
                 ' not kept when this text matches no list entry.
                 ComboBox2.Text = reader("Darijumaapraksts")
1160:            Text3.Text = reader("Iepakojums")
1170:            Text5.Text = reader("DRN")
1180:            Text4.Text = reader("ProjektsID")
1190:            ComboIeraksts.SetComboIerakstsID(cb_Agent, CInt(reader("AgentsID")))
1195:            cb_Bankasrekviziti.SelectedIndex = (CInt(reader("BankaRekvizitiVariants")) - 1)
1200:        End If
1210:        reader.Close()
1211:    End Using
1220:    IGrid1.Rows.AutoHeight()
1230:    IGrid2.Rows.AutoHeight()
1240:    IGrid2.Cols.AutoWidth()
9020:    Call Aprekinat(100)
9040:    Return 0
' Reached through On Error for any failure in the body; Erl reports the numeric line label where
' it happened.
Label1:
9060:    Me.Cursor = Cursors.Default
    ' The reader is Nothing if the failure came before the first ExecuteReader, or it may still be
    ' open mid-read; both cases are checked before closing.
    If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
9070:    Call ErrorSystem.Kluda(Me.Name, "Function uzstādījumi", Erl, Err.Number, Err.Source, Err.Description)
        Exit Function
    End Function

    ''' <summary>
    ''' Puts the form in a new-document state: hronoidentifikācija -1 and Label5 "Jauns" mark that
    ''' no stored record is loaded. The header fields and IGrid1 are emptied, and Command2 is
    ''' clicked programmatically to run its handler.
    ''' </summary>
    Private Sub Pārbūvēttabulu()
10:     On Error GoTo pl
100:    tb_DocNr.Text = ""
140:    txt_Note.Text = ""
145:    cbx_Klients.SelectedIndex = -1
146:    cb_Serial.Text = ""
180:    Label5.Text = "Jauns"
190:    hronoidentifikācija = -1
        ' Hidden while no stored document is loaded.
        btn_riki.Visible = False
200:    IGrid1.Rows.Clear()
210:    Command2.PerformClick()
9010:   Exit Sub
pl:
9040:   Call ErrorSystem.Kluda(Me.Name, "Sub Pārbūvēttabulu", Erl, Err.Number, Err.Source, Err.Description)
    End Sub

    ''' <summary>
    ''' Sets only IGrid2 row 2 and appends its Postenis value to a settings key; for example,
    ''' Postenis -1 with type 8 reads key "frmpzpar-izejppr-kredpvn-1". It reads Postenis from the
    ''' grid, so that cell must be filled first.
    ''' </summary>
    Private Sub UzliktPVNnoklusējumakontējumu()
        ' Exceptions are logged to the FileDbPaz channel and not rethrown.
        Try
200:        Select Case Convert.ToInt32(cb_InvoiceTips.SelectedValue)
                ' Type 8: the fixed key supplies the debit and the Postenis-specific key the
                ' credit.
                Case 8
352:                IGrid2.Cells(2, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
353:                IGrid2.Cells(2, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredpvn" & IGrid2.Cells(2, "Postenis").Value)

500:
                ' Type 9 mirrors type 8, with the Postenis-specific key on the debit side.
                Case 9
552:                IGrid2.Cells(2, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debpvn" & IGrid2.Cells(2, "Postenis").Value)
553:                IGrid2.Cells(2, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-kredkopej")
590:

                ' Any other value, including no selection (Convert.ToInt32 of Nothing gives 0),
                ' only shows a message and leaves row 2 unchanged.
                Case Else
600:                MsgBox("Kļūda")
610:
            End Select
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites the debit and credit of every IGrid1 row and of IGrid2 row 0 for the chosen type,
    ''' discarding any edited accounts, and then sets row 2 through UzliktPVNnoklusējumakontējumu.
    ''' </summary>
    Private Sub cb_SelectedIndexChanged(eventSender As Object, e As EventArgs) Handles cb_InvoiceTips.SelectedIndexChanged
        Dim skaitlis As Integer
        Try
            Select Case Convert.ToInt32(cb_InvoiceTips.SelectedValue)
                Case 8
                    ' An empty grid skips the loop, since the upper bound is then -1.
                    For skaitlis = 0 To IGrid1.Rows.Count - 1
                        IGrid1.Cells(skaitlis, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
                        IGrid1.Cells(skaitlis, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredienem")
                    Next skaitlis

                    ' For type 8, row 0 shares the item debit key but takes its own "kredatlaide"
                    ' credit key.
                    IGrid2.Cells(0, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-debkopej")
                    IGrid2.Cells(0, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-izejppr-kredatlaide")

                ' Type 9 reverses the pattern: the shared "kredkopej" key goes to the credit side.
                Case 9
                    For skaitlis = 0 To IGrid1.Rows.Count - 1
                        IGrid1.Cells(skaitlis, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debizdev")
                        IGrid1.Cells(skaitlis, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-kredkopej")
                    Next skaitlis

                    ' For type 9, row 0 gets the same pair as the item rows.
                    IGrid2.Cells(0, "Debets").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-debizdev")
                    IGrid2.Cells(0, "Kredits").Value = DatuIegūšana.GetAtslega("frmpzpar-ienrek-kredkopej")

                ' Other values leave all rows unchanged but still reach the row 2 call, which
                ' shows a second "Kļūda" message.
                Case Else
                    MsgBox("Kļūda")
            End Select
            Call UzliktPVNnoklusējumakontējumu()
        Catch ex As Exception
            ' The exception is logged and swallowed, so a partly applied change can remain in the
            ' grids.
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub
End Class
