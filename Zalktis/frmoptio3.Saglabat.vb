' Saves the controls of one options tab into named keys, chosen by the tab name held in the shared
' field IepriekšējaisTabName, and keeps IGrid2 rows in step with rows of the Personal table.
' Saglabāt handles one tab per call, mostly through DatuIevade.SetAtslega. Some text boxes are
' trimmed, clamped or cleaned in place before they are written, so the form then shows what was
' stored. Command1_Click and Command2_Click add and delete Personal rows of type 10 and mirror
' each change in IGrid2, whose hidden "ID" cell holds the PersonalID that links a grid row to its
' database row.
Imports Zalktis.Zalktis_Ex
Imports Msg
Imports System.ServiceModel
Imports Zalktis.Zalktis_DAL
Imports TenTec.Windows
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Citi

Partial Public Class frmoptio3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes only the tab named in IepriekšējaisTabName, so the caller must set that field before
    ''' calling. Any exception is logged and reported, the name is cleared and the form is closed.
    ''' </summary>
    Private Sub Saglabāt()
        Try
            ' An empty tab name writes nothing, which lets a call be made safely before any tab
            ' has been recorded.
            If IepriekšējaisTabName Is "" Then

            Else
                ' Both the name and each literal are lowercased, so "Banka" and "banka" select the
                ' same branch.
                Dim LauksNosaukums As String = IepriekšējaisTabName.ToLower

                ' The company name in Text1 is cleaned first so that the settings key and the
                ' Personal row get the same text.
                If LauksNosaukums = ("UznemumaRekviziti").ToLower Then
131:
                    ' An empty or blank name is stored as "?". A pipe becomes "/", and tab, line
                    ' feed, carriage return, backspace, vertical tab and form feed each become a
                    ' space. For example, "A|B" followed by a line break and "C" is saved as "A/B
                    ' C".
                    If Trim(Text1.Text) = "" Then Text1.Text = "?"
132:
                    Text1.Text = Replace(Text1.Text, "|", "/")
133:
                    Text1.Text = Replace(Text1.Text, vbTab, " ")
134:
                    Text1.Text = Replace(Text1.Text, vbLf, " ")
135:
                    Text1.Text = Replace(Text1.Text, vbCr, " ")
136:
                    Text1.Text = Replace(Text1.Text, vbBack, " ")
137:
                    Text1.Text = Replace(Text1.Text, vbVerticalTab, " ")
138:
                    Text1.Text = Replace(Text1.Text, vbFormFeed, " ")

541:
                    ' Trim on an Integer stores the index as text. With no item selected this is
                    ' "-1".
                    DatuIevade.SetAtslega("atbildigapersona", Trim(Combo3.SelectedIndex))
543:
                    DatuIevade.SetAtslega("Company", Trim(Text1.Text))
550:
                    DatuIevade.SetAtslega("NMR", Trim(Text2.Text))
560:
                    DatuIevade.SetAtslega("PVN", Trim(Text3.Text))
561:
                    DatuIevade.SetAtslega("IlnNr", Trim(txtIlnNr.Text))
570:
                    DatuIevade.SetAtslega("Adresscity", Trim(Text4.Text))
580:
                    DatuIevade.SetAtslega("Adressstreet", Trim(Text5.Text))
590:
                    DatuIevade.SetAtslega("PostalID", Trim(Text6.Text))
600:
                    DatuIevade.SetAtslega("Phone", Trim(Text7.Text))
610:
                    DatuIevade.SetAtslega("Direktors", Text8.Text.Trim)
611:
                    DatuIevade.SetAtslega("DirektorsAmats", TextBox1.Text.Trim)
620:
                    DatuIevade.SetAtslega("Gramatvedis", Text9.Text.Trim)
621:
                    DatuIevade.SetAtslega("GramatvedisAmats", TextBox2.Text.Trim)
670:
                    DatuIevade.SetAtslega("VietejaVID", Trim(Text17.Text))
680:
                    DatuIevade.SetAtslega("Epasts", Trim(txtEPasts.Text))

                    Dim PirmaPersonalID As Integer
                    ' The count uses the same Tips value (2) that AddPersonal receives below, so
                    ' it checks whether a row of this type already exists.
                    Dim nSK As Integer = DAL.SelectScalar(Me.Name, "SELECT COUNT(*) FROM Personal WHERE Tips = 2")
694:
                    ' When such a row exists, its ID from DatuIegūšana.PasuPersonalID goes as the
                    ' first argument. Otherwise -1 goes there, the same value Command1_Click
                    ' passes when it gets a new ID back.
                    If nSK > 0 Then
                        PirmaPersonalID = DatuIegūšana.PasuPersonalID
                    Else
                        PirmaPersonalID = -1 'jauns kā pasa rekvizīts nebūs jāizmanto
                    End If
695:
                    ' Unlike the SetAtslega calls above, these texts go through sql_txt. The 2 in
                    ' the thirteenth position is the type that the count query filters on.
                    DatuIevade.AddPersonal(PirmaPersonalID, sql_txt(Trim(Text1.Text)), sql_txt(Trim(Text4.Text)), sql_txt(Trim(Text5.Text)), "", "", "", "", "", sql_txt(Trim(Text2.Text)), sql_txt(Trim(Text3.Text)), sql_txt(Trim(txtIlnNr.Text)), 2, -1, "", "", 0, "", sql_txt(Trim(Text6.Text)), 428, "", "", 1, 0, 0)

                ElseIf LauksNosaukums = "Strukturvienibas".ToLower Then
                ElseIf LauksNosaukums = ("Sistema").ToLower Then
                ElseIf LauksNosaukums = "RezervesKopijas".ToLower Then
                    ' The folder path is stored as typed, without trimming.
                    DatuIevade.SetAtslega("frmoptio-rezerveskopijas-mape", TXTBFailaAdreseuzDBrezervesVietu.Text)
                ElseIf LauksNosaukums = "Pavadzimes".ToLower Then
114:
                    ' After these three checks the value lies between 1 and 20. Non-numeric text
                    ' gives Val 0, which becomes 1, and "35" becomes 20.
                    If Val(Text18.Text) < 0 Then Text18.Text = 0
115:
                    If Val(Text18.Text) > 20 Then Text18.Text = 20
130:
                    If Val(Text18.Text) < 1 Then Text18.Text = 1
920:
                    ' Int drops any fraction and Trim removes the leading space Str adds to
                    ' positive numbers, so "3.7" is stored as "3". Val reads only a period as the
                    ' decimal separator.
                    DatuIevade.SetAtslega("pz-briva-augsa-cm", Trim(Str(Int(Val(Text18.Text)))))
940:
                    ' Stores the selected index as text, "-1" when nothing is selected.
                    DatuIevade.SetAtslega("pz-bridinatparnegativuatlikumu", Trim(CB_NolPav_Bridin_Par_Neg_Atlikumu.SelectedIndex))

950:
                    DatuIevade.SetAtslega("ppr-vards-uzv", Text21.Text)
960:
                    DatuIevade.SetAtslega("ppr-datums", TextBox11.Text)

1000:
                    ' The trimmed text is written back so that the stored chunks match what the
                    ' box shows.
                    Text38.Text = Text38.Text.Trim

1001:
                    ' Text38 is split into four keys of at most 255 characters each: teksts holds
                    ' 0–254, teksts1 holds 255–509, teksts2 holds 510–764 and teksts3 holds
                    ' 765–1019. Anything past 1020 characters is not stored. For a length of 600,
                    ' teksts and teksts1 get 255 characters each, teksts2 gets 90 and teksts3 gets
                    ' "".
                    If Text38.Text.Length > 765 Then
1002:
                        If Text38.Text.Length > 1020 Then
1003:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts3", Text38.Text.Substring(765, 255))
1004:
                        Else
1005:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts3", Text38.Text.Substring(765, Text38.Text.Length - 765))
1006:
                        End If
1007:
                    Else
1008:
                        DatuIevade.SetAtslega("ppr-apaksdala-teksts3", "")
1009:
                    End If

1010:
                    ' Each chunk tests its own bounds, so the order of these blocks does not
                    ' affect the result.
                    If Text38.Text.Length > 510 Then
1020:
                        If Text38.Text.Length > 765 Then
1030:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts2", Text38.Text.Substring(510, 255))
1040:
                        Else
1050:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts2", Text38.Text.Substring(510, Text38.Text.Length - 510))
1060:
                        End If
1070:
                    Else
1080:
                        DatuIevade.SetAtslega("ppr-apaksdala-teksts2", "")
1090:
                    End If

1100:
                    If Text38.Text.Length > 255 Then
1120:
                        If Text38.Text.Length > 510 Then
1130:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts1", Text38.Text.Substring(255, 255))
1140:
                        Else
1150:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts1", Text38.Text.Substring(255, Text38.Text.Length - 255))
1160:
                        End If
1170:
                    Else
1180:
                        DatuIevade.SetAtslega("ppr-apaksdala-teksts1", "")
1190:
                    End If

1200:
                    ' A fully empty text stores "" under all four keys, which clears any earlier
                    ' values.
                    If Text38.Text.Length > 0 Then
1220:
                        If Text38.Text.Length > 255 Then
1230:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts", Text38.Text.Substring(0, 255))
1240:
                        Else
1250:
                            DatuIevade.SetAtslega("ppr-apaksdala-teksts", Text38.Text.Substring(0, Text38.Text.Length))
1260:
                        End If
1270:
                    Else
1280:
                        DatuIevade.SetAtslega("ppr-apaksdala-teksts", "")
1290:
                    End If

970:
                    DatuIevade.SetAtslega("ppr-dok-nosaukums", TextBox3.Text)

1479:
                    ' The picture setting comes from the text of a label, not from a text box.
                    DatuIevade.SetAtslega("pavadzime-bilde", Label46.Text)

1500:
                    DatuIevade.SetAtslega("ppr-v1-1paraksts", tbPav1paraksts.Text)
1501:
                    DatuIevade.SetAtslega("ppr-v1-2paraksts", tbPav2paraksts.Text)
1502:
                    DatuIevade.SetAtslega("ppr-v1-3paraksts", tbPav3paraksts.Text)
1503:
                    DatuIevade.SetAtslega("ppr-v1-4paraksts", tbPav4paraksts.Text)
1504:
                    DatuIevade.SetAtslega("ppr-v1-11paraksts", tbPav11paraksts.Text)
1505:
                    DatuIevade.SetAtslega("ppr-v1-12paraksts", tbPav12paraksts.Text)
1506:
                    DatuIevade.SetAtslega("ppr-v1-13paraksts", tbPav13paraksts.Text)
1507:
                    DatuIevade.SetAtslega("ppr-v1-14paraksts", tbPav14paraksts.Text)
1508:
                    DatuIevade.SetAtslega("ppr-v1-pilnsparaksts", tbPavpilnsparaksts.Text)

1510:
                    ' Uses the same trimming and four-way 255-character split as Text38, under the
                    ' ppr-v1-parakstsapaksejais keys. Here too, text past 1020 characters is
                    ' dropped.
                    tbPavparakstsapaksejais.Text = tbPavparakstsapaksejais.Text.Trim

1511:
                    If tbPavparakstsapaksejais.Text.Length > 765 Then
1512:
                        If tbPavparakstsapaksejais.Text.Length > 1020 Then
1513:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais3", tbPavparakstsapaksejais.Text.Substring(765, 255))
1514:
                        Else
1515:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais3", tbPavparakstsapaksejais.Text.Substring(765, tbPavparakstsapaksejais.Text.Length - 765))
1516:
                        End If
1517:
                    Else
1518:
                        DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais3", "")
1519:
                    End If

1520:
                    If tbPavparakstsapaksejais.Text.Length > 510 Then
1521:
                        If tbPavparakstsapaksejais.Text.Length > 765 Then
1522:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais2", tbPavparakstsapaksejais.Text.Substring(510, 255))
1523:
                        Else
1524:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais2", tbPavparakstsapaksejais.Text.Substring(510, tbPavparakstsapaksejais.Text.Length - 510))
1525:
                        End If
1526:
                    Else
1527:
                        DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais2", "")
1528:
                    End If

1529:
                    If tbPavparakstsapaksejais.Text.Length > 255 Then
1530:
                        If tbPavparakstsapaksejais.Text.Length > 510 Then
1531:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais1", tbPavparakstsapaksejais.Text.Substring(255, 255))
1532:
                        Else
1533:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais1", tbPavparakstsapaksejais.Text.Substring(255, tbPavparakstsapaksejais.Text.Length - 255))
1534:
                        End If
1535:
                    Else
1536:
                        DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais1", "")
1537:
                    End If

1538:
                    If tbPavparakstsapaksejais.Text.Length > 0 Then
1539:
                        If tbPavparakstsapaksejais.Text.Length > 255 Then
1540:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais", tbPavparakstsapaksejais.Text.Substring(0, 255))
1541:
                        Else
1542:
                            DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais", tbPavparakstsapaksejais.Text.Substring(0, tbPavparakstsapaksejais.Text.Length))
1543:
                        End If
1544:
                    Else
1545:
                        DatuIevade.SetAtslega("ppr-v1-parakstsapaksejais", "")
1546:
                    End If


2210:
                    ' Stored untrimmed, as typed.
                    DatuIevade.SetAtslega("ppr-banka-v3", TextBoxBankaTeksts.Text)
2211:
                    DatuIevade.SetAtslega("ppr-labeltituls-3", TextBoxTitulTeksts.Text)
2212:
                    DatuIevade.SetAtslega("ppr-bilde-v3", Label40.Text)

                ElseIf LauksNosaukums = ("Banka").ToLower Then
                    'Optio-Banka reku masivs---------------------------------------
118:
                    ' Clamps the count to 1–4. Empty or non-numeric text becomes 1.
                    If Val(Text22.Text) > 4 Then Text22.Text = 4
119:
                    If Val(Text22.Text) < 1 Then Text22.Text = 1
2221:
                    ' Calls the Combo1 change handler directly after clamping, before the count
                    ' and the ComboBox1 flags are written.
                    Combo1_SelectedIndexChanged(Combo1, New System.EventArgs())

2222:
                    ' Int and Trim(Str(...)) store a whole number such as "3".
                    DatuIevade.SetAtslega("frmmu-mu-skaits", Trim(Str(Int(Val(Text22.Text)))))
                    If ComboBox1.Items.Count > 0 Then
810:
                        ' Every ComboBox1 item gets its own flag key, and only the selected item
                        ' gets "1".
                        For i As Integer = 0 To ComboBox1.Items.Count - 1
830:
                            ' The key is built from the leading number of the item text: an item
                            ' "12 something" gives Val 12 and the key "12Pazime". If nothing is
                            ' selected, SelectedIndex is -1 and every flag is "0". Items that
                            ' start without a number share the key "0Pazime".
                            DatuIevade.SetAtslega(CType(Val(ComboBox1.Items(i)), String).Trim & "Pazime", CType(IIf(i = ComboBox1.SelectedIndex, 1, 0), String))
840:
                        Next
850:
                    End If

                ElseIf LauksNosaukums = ("ParejieDati").ToLower Then
542:
                    ' Indices and check states are stored as their numbers in text. CheckState
                    ' gives "0" for unchecked, "1" for checked and "2" for indeterminate.
                    DatuIevade.SetAtslega("frmgrama-karta-univaigada", Trim(Combo4.SelectedIndex))
691:
                    DatuIevade.SetAtslega("frmgrama-nr-kontrole", Trim(Check3.CheckState))
692:
                    DatuIevade.SetAtslega("frmgrama-karta-radit", Trim(Check4.CheckState))

630:
                    DatuIevade.SetAtslega("PVNlikme", Trim(Text13.Text))
640:
                    ' Val turns these account fields into numbers, so non-numeric input is stored
                    ' as "0". The rate above is stored as trimmed text.
                    DatuIevade.SetAtslega("PVNkonts", Trim(Val(Text14.Text)))
650:
                    DatuIevade.SetAtslega("Valzaudej", Trim(Val(Text15.Text)))
660:
                    DatuIevade.SetAtslega("Valpelna", Trim(Val(Text16.Text)))

2223:
                    ' The backslash makes "/" a literal character, so the date always reads like
                    ' 2020/01/31 whatever the culture's date separator is.
                    DatuIevade.SetAtslega("Beigbilance", DateTimePicker1.Value.ToString("yyyy\/MM\/dd"))

2250:
                    DatuIevade.SetAtslega("Uzlimesprinteris", Combo6.Text)
2260:
                    DatuIevade.SetAtslega("Svitrkodaprinteris", ComboBox4.Text)

2270:
                    DatuIevade.SetAtslega("Svitrkodaprinterisraditpirmsdruku", Trim(CheckBox2.CheckState))
2280:
                    ' Stores the zero-based index plus one, so the first item is "1" and no
                    ' selection gives "0".
                    DatuIevade.SetAtslega("Parskataperiods", CStr(ComboBox2.SelectedIndex + 1))

                ElseIf LauksNosaukums = ("Druka").ToLower Then
390:
                    ' Passes the Integer index itself, not text.
                    DatuIevade.SetAtslega("frmoptio-automatizetais-epasta-sutisanas-veids", ComboBox7.SelectedIndex)
400:
                    DatuIevade.SetAtslega("frmoptio-Epasts-lietotajvards", TextBox4.Text)
410:
                    DatuIevade.SetAtslega("frmoptio-Epasts-lietotajaparole", TextBox5.Text)
420:
                    DatuIevade.SetAtslega("frmoptio-Epasts-ServeraAdrese", TextBox6.Text)
430:
                    DatuIevade.SetAtslega("frmoptio-Epasts-ServeraPorts", TextBox7.Text)
440:
                    DatuIevade.SetAtslega("frmoptio-Epasts-Adrese", TextBox8.Text)
450:
                    DatuIevade.SetAtslega("frmoptio-Kopijas-uz-Epasts-Adresi", TextBox9.Text)
460:
                    ' Str of the CheckState stores "0", "1" or "2" once trimmed.
                    DatuIevade.SetAtslega("frmoptio-Epasts-Enable-SSL", Trim(Str(CheckBox4.CheckState)))
461:
                    DatuIevade.SetAtslega("frmoptio-Epasts-Subject", TBEpastaSubject.Text)
                    ' The HTML body from the editor is stored whole as one value through
                    ' SetAtslegaLong.
                    Dim mhtmlText As String = MstHtmlEditor1.BodyHTML
470:
                    DatuIevade.SetAtslegaLong("frmoptio-Epasts-pavadvestule-teksts", mhtmlText)
                ElseIf LauksNosaukums = ("Aploksne").ToLower Then
                    ' Each checked button writes its own number to the same key. If none is
                    ' checked, the key is not written and its earlier value stays. If several were
                    ' checked, the last one tested wins.
                    If RadioButton1.Checked = True Then
                        DatuIevade.SetAtslega("araploksnes-firmas-rekv-vieta", "1")
                    End If

                    If RadioButton2.Checked = True Then
                        DatuIevade.SetAtslega("araploksnes-firmas-rekv-vieta", "2")
                    End If

                    If RadioButton3.Checked = True Then
                        DatuIevade.SetAtslega("araploksnes-firmas-rekv-vieta", "3")
                    End If

                    If RadioButton4.Checked = True Then
                        DatuIevade.SetAtslega("araploksnes-firmas-rekv-vieta", "4")
                    End If

                    If RadioButton5.Checked = True Then
                        DatuIevade.SetAtslega("araploksnes-firmas-rekv-vieta", "5")
                    End If

                ElseIf LauksNosaukums = ("Noliktava").ToLower Then
11010:
                    ' Stores the selected index directly, -1 if there is no selection.
                    DatuIevade.SetAtslega("izejosaspavadzimes_radit_partijas_aili", ComboBox5.SelectedIndex)
                ElseIf LauksNosaukums = ("DatuApmaina").ToLower Then
                    ' These two keys are written per user, and both get the same trimmed
                    ' certificate text.
                    DatuIevade.SetAtslegaByUserID("vid-eds-api-certificate-key", tb_VIDEDSAPICertificate.Text.Trim)
                    DatuIevade.SetAtslegaByUserID("vid-eds-api-certificate-contains", tb_VIDEDSAPICertificate.Text.Trim)
                Else
                    ' A tab name that matches no branch only shows an error. The empty
                    ' Strukturvienibas and Sistema branches exist so that those tabs avoid this
                    ' message.
                    DMsg.ShowMessage(ZalktisVersija, "Nevar saglabāt neesošo tabellapu:" & IepriekšējaisTabName, DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                End If

            End If

        Catch ex As Exception
            ' The log is written before the message is shown. The tab name in the message is read
            ' before it is cleared below.
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            DMsg.ShowMessage(ZalktisVersija, "Nevarēja saglabāt iestatījumus laukā: " & IepriekšējaisTabName, DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
            ' With the name cleared, any later call of Saglabāt takes the empty branch and writes
            ' nothing.
            IepriekšējaisTabName = ""
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a grid row and a Personal row of type 10, then stores the new PersonalID in the row's
    ''' ID cell so that Command2_Click can delete it later.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click
        Try
50:
120:
            ' The row is added before the database insert, so the new row is the last one and is
            ' found below by Rows.Count - 1.
            IGrid2.Rows.Add()

140:
            ' Passes -1 first to get a new ID back, type 10 and DatuIegūšana.PasuPersonalID in the
            ' position where Saglabāt passes -1. Most text fields are single spaces and the name
            ' is "?".
            Dim NewID As Integer = DatuIevade.AddPersonal(-1, "?", " ", " ", " ", " ", " ", " ", " ", " ", " ", "", 10, DatuIegūšana.PasuPersonalID, "", "", 0, " ", " ", 428, " ", " ", 1, 0, 0)
170:
            ' Without this ID the row could not be matched to its Personal row for deletion.
            IGrid2.Cells(IGrid2.Rows.Count - 1, "ID").Value = NewID
180:
            ' Row heights are recalculated so that the new row sizes to its contents.
            IGrid2.Rows.AutoHeight()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            DMsg.ShowMessage(ZalktisVersija, "Kļūda, ievadot struktūrvienību!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the Personal row of the current grid row, then removes that grid row.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command2.Click
        Try
20:
            ' An empty grid or no current row leaves both the grid and the table unchanged.
            If IGrid2.Rows.Count = 0 Then Exit Sub

30:
            If IsNothing(IGrid2.CurRow) Then Exit Sub

40:
            ' The ID from the hidden cell is passed as a parameter. The database row is deleted
            ' first, so if the DELETE throws, the grid row stays and the grid still matches the
            ' table.
            DAL.CRUD(Me.Name, "DELETE FROM Personal WHERE PersonalID = @PersonalID",
                            New String() {
                            "@PersonalID"
                            },
                            New Object() {
                         CStr(IGrid2.Cells(IGrid2.CurRow.Index, "ID").Value)
                         }
                            )
50:
            ' The current row index is read again here, after the delete has succeeded.
            IGrid2.Rows.RemoveAt(IGrid2.CurRow.Index)
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            ' The error is logged to the same channel as in Saglabāt before the message is shown.
            DMsg.ShowMessage(ZalktisVersija, "Kļūda, dzēšot struktūrvienību!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
        End Try
    End Sub
End Class
