' Handles the events of a settings form that edits company data in place. Each handler saves its
' own change straight away: branch rows, bank details per account, added VAT rates, the backup
' folder test, logo pictures and the tax e-service certificate. The bank details depend on
' Combo1.Tag, which holds the account number last loaded, so the old account's values are saved
' before the new one's are shown. IepriekšējaisTabName decides whether closing the form calls
' Saglabāt. Most handlers catch every exception, log it to the FileDbPaz channel, and sometimes
' show a message. Only the regional-settings button writes outside the database, to the current
' user's registry.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports Msg
Imports Zalktis.Zalktis_DAL
Imports Zalktis.Zalktis_DB
Imports Zalktis.Zalktis_Ex
Imports Zalktis.Globals

Partial Public Class frmoptio3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Text10 and Text11 hold the bank code and account number for the account picked in Combo1.
    ''' They are stored under keys ending in "bankkods" and "Konts1". Label24 shows that account's
    ''' name from the Account table.
    ''' </summary>
    Public WithEvents Text11 As System.Windows.Forms.TextBox
    Public WithEvents Text10 As System.Windows.Forms.TextBox
    Public WithEvents Label24 As System.Windows.Forms.Label

    ''' <summary>
    ''' Sets up what the tabs fill and save: the grid columns Parādīt and the grid handlers address
    ''' (IGrid1 "PVN", the rates; IGrid2 "ID" and "2" to "5", a branch's name, street, city and
    ''' postal code), the choices whose index Saglabāt keeps (Combo3 "atbildigapersona": 0 the
    ''' director, other the accountant, as the VAT reports read it; CB_NolPav_Bridin_Par_Neg_Atlikumu
    ''' "pz-bridinatparnegativuatlikumu": 0 no check, 1 a warning, 2 a refusal, as frmpz15 reads it;
    ''' Combo4 "frmgrama-karta-univaigada": 0 the unique number, 1 the year's number, as the
    ''' warehouse reports read it; ComboBox2 "Parskataperiods": the month the reporting year starts
    ''' in, index + 1, as DatuIegūšana.GadaID reads it), then shows the first tab, which no tab
    ''' change loads.
    ''' </summary>
    Private Sub frmoptio3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The rate grid is read-only, so Button1_Click is the only way a rate is added here,
            ' both to the grid and to the stored list.
            IGrid1.Cols.Add("PVN", "PVN, %")
            IGrid1.ReadOnly = True
            ' The hidden ID column stays in the grid because IGrid2_AfterCommitEdit reads it to
            ' know which record an edit belongs to.
            IGrid2.Cols.Add("ID", "ID").Visible = False
            IGrid2.Cols.Add("2", "Nosaukums")
            IGrid2.Cols.Add("3", "Iela, māja")
            IGrid2.Cols.Add("4", "Pilsēta")
            IGrid2.Cols.Add("5", "Pasta indekss")
            Combo3.Items.AddRange(New Object() {"direktoru", "grāmatvedi"})
            CB_NolPav_Bridin_Par_Neg_Atlikumu.Items.AddRange(New Object() {"Nē", "Jā", "Jā, un neļaut saglabāt"})
            Combo4.Items.AddRange(New Object() {"unikālo numuru", "gada kārtas numuru"})
            ComboBox2.Items.AddRange(New Object() {"janvāris", "februāris", "marts", "aprīlis", "maijs", "jūnijs", "jūlijs", "augusts", "septembris", "oktobris", "novembris", "decembris"})
            Parādīt()
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "frmoptio3_Load", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the whole edited branch row as soon as one cell is committed, so there is no separate
    ''' save step for the grid.
    ''' </summary>
    Private Sub IGrid2_AfterCommitEdit(sender As Object, e As TenTec.Windows.iGridLib.iGAfterCommitEditEventArgs) Handles IGrid2.AfterCommitEdit
        Dim Pasākums As Integer
        Try
            ' An empty cell is sent as "?" so no text field reaches the database blank. Name,
            ' city, street and postal code come from columns "2", "4", "3" and "5" in that
            ' argument order. The remaining arguments are fixed values passed the same way for
            ' every branch.
            Zalktis_DB.DatuIevade.AddPersonal(CInt(IGrid2.Cells(e.RowIndex, "ID").Value),
                            CStr(IIf(CStr(IGrid2.Cells(e.RowIndex, "2").Value) = "", "?", CStr(IGrid2.Cells(e.RowIndex, "2").Value))),
                            CStr(IIf(CStr(IGrid2.Cells(e.RowIndex, "4").Value) = "", "?", CStr(IGrid2.Cells(e.RowIndex, "4").Value))),
                            CStr(IIf(CStr(IGrid2.Cells(e.RowIndex, "3").Value) = "", "?", CStr(IGrid2.Cells(e.RowIndex, "3").Value))), " ", " ", " ",
                            " ", " ", " ",
                            " ", "", 10, Zalktis_DB.DatuIegūšana.PasuPersonalID, "", "", 0, " ", CStr(IIf(CStr(IGrid2.Cells(e.RowIndex, "5").Value) = "", "?", CStr(IGrid2.Cells(e.RowIndex, "5").Value))), 428, " ", " ", 1, 0, 0)

            Pasākums = 510
            ' Autosizing runs only after a successful save, so a failed save leaves the layout as
            ' it was.
            IGrid2.Cols(e.ColIndex).AutoWidth()

            Pasākums = 520
            IGrid2.Rows.AutoHeight()

        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Kļūda, labojot struktūrvienību!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the bank fields of the previously selected account, then loads those of the newly
    ''' selected one. Combo1.Tag carries the previous account number between calls.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Dim Pasākums As Integer
        Try

            Pasākums = 200
            ' The name lookup runs on the typed text before the selection check. Typing an account
            ' number that is not in the list still shows its name, or clears Label24 when no
            ' type-2 account matches.
            Dim Nos1 As Object = DAL.SelectScalar(Me.Name, "SELECT Nosaukums FROM Account WHERE Tips = 2 AND Konts = @Konts", New String() {"@Konts"}, New Object() {Me.Combo1.Text.Trim})
            Pasākums = 300
            If Nos1 Is Nothing Then
                Pasākums = 360
                Me.Label24.Text = ""
                Pasākums = 370
            Else
                Pasākums = 380
                Me.Label24.Text = Nos1.ToString
                Pasākums = 390
            End If

            Pasākums = 520
            ' A value that is typed but not selected stops here, so nothing is saved or loaded for
            ' it.
            If Combo1.SelectedIndex = -1 Then Exit Sub
            Pasākums = 530

            Pasākums = 540
            ' An empty Tag means no account has been loaded yet, as on the first selection, so
            ' there is nothing to save.
            If CStr(Combo1.Tag) <> "" Then
                Pasākums = 550
                Pasākums = 560
                ' Empty fields are stored as a single space rather than as an empty string.
                If Combo2.Text = "" Then Combo2.Text = " "
                Pasākums = 570
                If Text10.Text = "" Then Text10.Text = " "
                Pasākums = 580
                If Text11.Text = "" Then Text11.Text = " "
                Pasākums = 600
                ' Saving has to happen before Tag is overwritten below. Otherwise the old values
                ' would be filed under the new account's keys.
                DatuIevade.SetAtslega(CStr(Combo1.Tag) + "banka", Combo2.Text)
                Pasākums = 610
                DatuIevade.SetAtslega(CStr(Combo1.Tag) + "bankkods", Text10.Text)
                Pasākums = 620
                DatuIevade.SetAtslega(CStr(Combo1.Tag) + "Konts1", Text11.Text)
                Pasākums = 650
            End If

            Pasākums = 660
            Pasākums = 670

            Pasākums = 680
            ' Val reads the leading number of the text and Str adds a sign space that Trim
            ' removes. For example, "2620" becomes 2620, then " 2620", then "2620", which gives
            ' keys such as "2620banka".
            Combo1.Tag = Trim(Str(Val(Combo1.Text)))


            Pasākums = 690
            ' Combo2 is filled first and Text10 after it. If setting Combo2.Text selects a list
            ' item and Combo2_SelectedIndexChanged rewrites Text10, the stored bank code still
            ' ends up in Text10.
            Combo2.Text = DatuIegūšana.GetAtslega(CStr(Combo1.Tag) & "banka")
            Pasākums = 700
            Text10.Text = DatuIegūšana.GetAtslega(CStr(Combo1.Tag) & "bankkods")
            Pasākums = 710
            Text11.Text = DatuIegūšana.GetAtslega(CStr(Combo1.Tag) & "Konts1")
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Nevarēja saglabāt bankas rekvizītus: " & IepriekšējaisTabName, DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
            ' Clearing IepriekšējaisTabName before closing makes Frmoptio3_FormClosed skip
            ' Saglabāt after a failure here.
            IepriekšējaisTabName = ""
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds one VAT rate after two confirmations, a parse check, a range check and a duplicate
    ''' check. It offers no way to remove a rate.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            If Windows.Forms.DialogResult.Yes <> MessageBox.Show("Jauna PVN likmes pievienošana." & vbNewLine & "Pēc pievienošanas nevarēs nodzēst!" & vbNewLine & vbNewLine & "Vai tomēr vēlaties pievienot jaunu PVN likmi !", My.Application.Info.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Information) Then Exit Sub

            Dim tmpPVN As String = InputBox("Lūdzu, ievadiet jaunu PVN likmi (tikai ciparos) !", Zalktis_Citi.Dažādi.ZalktisVersija()).Trim()
            If tmpPVN = "" Then Exit Sub

            Dim tmpPVNLikme As Decimal
            ' Decimal.TryParse uses the current culture, so which of point or comma counts as the
            ' decimal separator depends on the machine. The error text tells the user this.
            If Not Decimal.TryParse(tmpPVN, tmpPVNLikme) Then
                DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "ievadītais teksts nav ievadīts kā derīgs decimāls skaitlis." & Environment.NewLine & "Iespējams ka pareizi jāizmanto punkts vai komats kā decimālatdalītājs." & Environment.NewLine & "Mēģiniet vēlreiz pareizi ievadīt!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If

            ' Accepted rates run from 0 to 50 inclusive. For example, 21 and 0 pass, while -1 and
            ' 50.5 are refused.
            If tmpPVNLikme < 0 Then
                MessageBox.Show("Tāda likme: " & tmpPVNLikme & " netiek pieņemta!")
                Exit Sub
            End If

            If tmpPVNLikme > 50 Then
                MessageBox.Show("Tāda likme: " & tmpPVNLikme & " netiek pieņemta!")
                Exit Sub
            End If
            Dim n As Integer

            ' The duplicate check compares decimals, not text, so 21 and 21.0 count as the same
            ' rate.
            For n = 0 To IGrid1.Rows.Count - 1
                If tmpPVNLikme = Convert.ToDecimal(IGrid1.Cells(n, "PVN").Value) Then
                    MessageBox.Show("Tāda PVN likme: " & tmpPVNLikme & " netiek ievadīta!" & vbNewLine & "Tas jau pastāv eksistējošā PVN likmju sarakstā!", My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next

            If Windows.Forms.DialogResult.Yes <> DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Vai apstiprinat jaunās PVN likmes " & tmpPVNLikme.ToString & "% ievadi PVN likmju sarakstā!", Msg.DMsg.MsgButtons.YesNo, Msg.DMsg.MsgIcons.Question, "") Then Exit Sub

            ' Rates are stored as a counter plus numbered keys. If "PVNLikmjuSkaits" is "3",
            ' entering 12,5 sets the counter to "4" and "PVNLikmes4" to "12.5". A missing counter
            ' reads as 0 through Val, so the first rate goes to "PVNLikmes1".
            n = CInt(Val(DatuIegūšana.GetAtslega("PVNLikmjuSkaits")))
            DatuIevade.SetAtslega("PVNLikmjuSkaits", CStr(n + 1))
            ' Commas become points so the stored text has the same form whatever the user's
            ' culture.
            DatuIevade.SetAtslega("PVNLikmes" & CStr(n + 1), tmpPVNLikme.ToString.Replace(",", "."))

            IGrid1.Rows.Add()
            IGrid1.Cells(IGrid1.Rows.Count - 1, "PVN").Value = tmpPVNLikme
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Kļūda, ievadot jaunu PVN likmi!", DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
        End Try
    End Sub

	''' <summary>
	''' Forces eight regional settings of the current user to fixed values. It lists every change,
	''' then shows and logs that list.
	''' </summary>
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		Dim PasākumaNr As Integer
		Dim Key As Microsoft.Win32.RegistryKey = Nothing

        Try

            PasākumaNr = 20

            Dim tmpTekstaValue As String = ""

            PasākumaNr = 100

            ' The key is opened writable because SetValue is called on it below.
            Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey( _
                    "Control Panel\International", True)

            PasākumaNr = 105
            ' Each value is compared first and written only when it differs, so the message lists
            ' only the settings that actually changed.
            If Key.GetValue("sDate").ToString <> "." Then
                PasākumaNr = 106
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sDate vērtība '" & Key.GetValue("sDate").ToString & "' nomainīta uz '.'"
                PasākumaNr = 107
                Key.SetValue("sDate", ".")
                PasākumaNr = 108
            End If

            'short date sShortDate = dd.MM.yyyy	  

            PasākumaNr = 115
            If Key.GetValue("sShortDate").ToString <> "dd.MM.yyyy" Then
                PasākumaNr = 116
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sShortDate vērtība '" & Key.GetValue("sShortDate").ToString & "' nomainīta uz 'dd.MM.yyyy'"
                PasākumaNr = 117
                Key.SetValue("sShortDate", "dd.MM.yyyy")
                PasākumaNr = 118
            End If

            PasākumaNr = 145
            If Key.GetValue("sDecimal").ToString <> "." Then
                PasākumaNr = 146
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sDecimal vērtība '" & Key.GetValue("sDecimal").ToString & "' nomainīta uz '.'"
                PasākumaNr = 147
                Key.SetValue("sDecimal", ".")
                PasākumaNr = 148
            End If

            PasākumaNr = 155
            If Key.GetValue("sList").ToString <> ";" Then
                PasākumaNr = 156
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sList vērtība '" & Key.GetValue("sList").ToString & "' nomainīta uz ';'"
                PasākumaNr = 157
                Key.SetValue("sList", ";")
                PasākumaNr = 158
            End If

            PasākumaNr = 165
            If Key.GetValue("sThousand").ToString <> " " Then
                PasākumaNr = 166
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sThousand vērtība '" & Key.GetValue("sThousand").ToString & "' nomainīta uz ' '"
                PasākumaNr = 167
                Key.SetValue("sThousand", " ")
                PasākumaNr = 168
            End If

            PasākumaNr = 195
            If Key.GetValue("sMonDecimalSep").ToString <> "." Then
                PasākumaNr = 196
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sMonDecimalSep vērtība '" & Key.GetValue("sMonDecimalSep").ToString & "' nomainīta uz '.'"
                PasākumaNr = 197
                Key.SetValue("sMonDecimalSep", ".")
                PasākumaNr = 198
            End If

            PasākumaNr = 205
            If Key.GetValue("sMonThousandSep").ToString <> " " Then
                PasākumaNr = 206
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sMonThousandSep vērtība '" & Key.GetValue("sMonThousandSep").ToString & "' nomainīta uz ' '"
                PasākumaNr = 207
                Key.SetValue("sMonThousandSep", " ")
                PasākumaNr = 208
            End If

            ' sNativeDigit 0123456789 0123456789
            'Syntax HKEY_CURRENT_USER\Control Panel\International\sNativeDigits 	

            PasākumaNr = 210
            If Key.GetValue("sNativeDigits").ToString <> "0123456789" Then
                PasākumaNr = 211
                tmpTekstaValue = tmpTekstaValue & "Control Panel\International\sNativeDigits vērtība '" & Key.GetValue("sNativeDigits").ToString & "' nomainīta uz '0123456789'"
                PasākumaNr = 212
                Key.SetValue("sNativeDigits", "0123456789")
                PasākumaNr = 213
            End If

            PasākumaNr = 300
            Key.Close()
            PasākumaNr = 310
            ' An empty change list means every setting already matched. In that case nothing is
            ' logged and only the "no changes needed" message appears.
            If tmpTekstaValue <> "" Then
                PasākumaNr = 320
                MessageBox.Show("Regionālie uzstādījumi iestatīta!" & vbNewLine & tmpTekstaValue)
                PasākumaNr = 330
                Zalktis_Citi.ErrorSystem.KludaBezDialoga(Me.Name, "Buttol4_Click", "300", "-1", Me.Name, tmpTekstaValue)
                MessageBox.Show("Reģionālie uzstādījumi ir uzstādīti")
                PasākumaNr = 340
            Else
                PasākumaNr = 350
                MessageBox.Show("Reģionālie uzstādījumi bija pareizi un izmaiņas nebija nepieciešanas!")
                PasākumaNr = 360
            End If

            PasākumaNr = 9999
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            If Key IsNot Nothing Then Key.Close()
            DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Kļūda, ievadot jaunu PVN likmi!", DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
        End Try
	End Sub
	''' <summary>
	''' Lets the user pick a backup folder and checks that a file can be written there. The path is
	''' cleared again if that check fails.
	''' </summary>
	Private Sub BTN_Mape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Mape.Click
        Dim Pasākums As Integer
        Try

            Pasākums = 50
            Dim BŪTFails As Boolean = False

            Pasākums = 60

            Pasākums = 100
            Dim mape As String
            Using oFileDirShower As New FolderBrowserDialog()
                oFileDirShower.RootFolder = Environment.SpecialFolder.MyComputer
                Pasākums = 200
                If DialogResult.OK = oFileDirShower.ShowDialog Then
                    Pasākums = 210
                    TXTBFailaAdreseuzDBrezervesVietu.Text = oFileDirShower.SelectedPath
                    Pasākums = 220
                End If
                Pasākums = 230
            End Using

            ' If the dialog is cancelled, a folder chosen earlier stays in the text box and is
            ' tested again. Only an empty box stops here.
            If TXTBFailaAdreseuzDBrezervesVietu.Text = "" Then
                DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Mape nav izvēlēta!", Msg.DMsg.MsgButtons.OK, Msg.DMsg.MsgIcons.Error, "")
                Exit Sub
            End If

            Pasākums = 250
            'pārbaudam vai mape ir rakstāma
            Pasākums = 1000
            ' Builds a test file path, adding a backslash only when one is missing. For example,
            ' "D:\Backup" at second 7 gives "D:\Backup\Tests7.txt". Substring is safe because the
            ' empty case was handled above.
            mape = TXTBFailaAdreseuzDBrezervesVietu.Text & IIf(TXTBFailaAdreseuzDBrezervesVietu.Text.Substring(TXTBFailaAdreseuzDBrezervesVietu.Text.Length - 1) = "\", "", "\").ToString & "Tests" & Now.Second.ToString & ".txt"
            Pasākums = 1010
            BŪTFails = Zalktis_Citi.FailuSistēma.GetFileCanReadWrite(mape)

            Pasākums = 1020
            If BŪTFails = False Then
                'Datu rakstīšana nav atļauta! Vajag mainīt kataloga tiesības!
                Pasākums = 1030
                MessageBox.Show("Jūsu izvēlētai mapei: " & TXTBFailaAdreseuzDBrezervesVietu.Text & " ir ierobežotas tiesības saglabāt rezerves kopijas." & Environment.NewLine & "Vajadzēs izvēlēties citu mapi rezerves kopijām!", Zalktis_Citi.Dažādi.ZalktisVersija(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TXTBFailaAdreseuzDBrezervesVietu.Text = ""
                Pasākums = 1040
            End If

            Pasākums = 1100
            If BŪTFails = True Then
                'Datu rakstīšana ir atļauta 
                Pasākums = 1110
                ' A successful test may leave the test file behind, so it is deleted to keep the
                ' chosen folder as it was.
                If Zalktis_Citi.Dažādi.ExistFile(mape) Then
                    Pasākums = 1120
                    IO.File.Delete(mape)
                    Pasākums = 1130
                End If

                Pasākums = 1140
            End If
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Kļūda, izveidojot mapi rezerves kopijām!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
        End Try
    End Sub

    ''' <summary>
    ''' Only clears the text box. Nothing is written to storage here.
    ''' </summary>
    Private Sub BTN_Mapi_Dzēst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Mapi_Dzēst.Click
        Try

            TXTBFailaAdreseuzDBrezervesVietu.Text = ""
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
            DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Kļūda, nodzēšot mapi rezerves kopijām!", DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form's data on close only while IepriekšējaisTabName is set. Combo1's error path
    ''' clears it to prevent this save.
    ''' </summary>
    Private Sub Frmoptio3_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        Try

            If IepriekšējaisTabName <> "" Then Me.Saglabāt()

        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub


    ''' <summary>
    ''' Removes the logo from Label46 and PictureBox1. The old image is detached first, then
    ''' disposed, so the PictureBox never shows a disposed image.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Label46.Text = ""
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub


    ''' <summary>
    ''' Loads a logo picture into PictureBox1 and shows its full path in Label46.
    ''' </summary>
    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        Try

            Using f As New OpenFileDialog()
                f.Multiselect = True
                f.CheckFileExists = True
                f.CheckPathExists = True
                f.ShowReadOnly = False
                f.FileName = ""
                f.DefaultExt = "*.jpg"
                f.Filter = "Pictures files(*.bmp;*.dib;*.gif;*.jpg;*.wmf;*.emf;*.ico;*.cur)|*.bmp;*.dib;*.gif;*.jpg;*.wmf;*.emf;*.ico;*.cur"
                f.Title = "Logo faila piesaistīšana"
                ' The dialog result is not read. A cancel leaves FileName as "", and the check
                ' below catches that.
                f.ShowDialog()

                If f.FileName = "" Then
                    System.Windows.Forms.MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt piesaisti!", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If

                If Zalktis_Citi.Dažādi.ExistFile(f.FileName) Then
                    Label46.Text = f.FileName
                    Dim oldImage As Image = PictureBox1.Image
                    ' Image.FromFile keeps the file open for as long as the image lives. Disposing
                    ' the old image releases the file it came from.
                    PictureBox1.Image = Image.FromFile(f.FileName)
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                End If
            End Using
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Same clearing as Button2_Click, applied to the second logo shown in PictureBoxPavadzimeV3
    ''' with its path in Label40.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Label40.Text = ""
        Dim oldImage As Image = PictureBoxPavadzimeV3.Image
        PictureBoxPavadzimeV3.Image = Nothing
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub


    ''' <summary>
    ''' Choosing a bank fills the bank code from the combo item's alternative ID.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
        Dim Pasākums As Integer
        Try

            Pasākums = 1000
            Text10.Text = Zalktis_Citi.ComboIeraksts.IegūtComboAlternatīvsID(Combo2)

        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "Combo2_SelectedIndexChanged", Logs.Channels.FileDbPaz)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Button3_Click for the second logo. When the chosen file is gone, this version
    ''' also clears the label and the picture.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Pasākums As Integer = 10
        Try
            Pasākums = 100
            Using f As New OpenFileDialog()
                Pasākums = 120
                f.Multiselect = True
                Pasākums = 121
                f.CheckFileExists = True
                Pasākums = 122
                f.CheckPathExists = True
                Pasākums = 123
                f.ShowReadOnly = False
                Pasākums = 130
                f.FileName = ""
                Pasākums = 131
                f.DefaultExt = "*.jpg"
                Pasākums = 132
                f.Filter = "Pictures files(*.bmp;*.dib;*.gif;*.jpg;*.wmf;*.emf;*.ico;*.cur)|*.bmp;*.dib;*.gif;*.jpg;*.wmf;*.emf;*.ico;*.cur"
                Pasākums = 140
                f.Title = "Logo faila piesaistīšana"
                Pasākums = 160
                f.ShowDialog()

                Pasākums = 170
                If f.FileName = "" Then
                    Pasākums = 171
                    System.Windows.Forms.MessageBox.Show("Faila nosaukums nav ierakstīts! Atkārtojiet veikt piesaisti!", "", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                    Pasākums = 172
                    Exit Sub
                End If
                Pasākums = 200
                If Zalktis_Citi.Dažādi.ExistFile(f.FileName) Then
                    Pasākums = 210
                    Label40.Text = f.FileName
                    Pasākums = 220
                    Dim oldImage As Image = PictureBoxPavadzimeV3.Image
                    PictureBoxPavadzimeV3.Image = Image.FromFile(f.FileName)
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                Else
                    Label40.Text = ""
                    PictureBoxPavadzimeV3.Image = Nothing
                    Pasākums = 230
                End If
            End Using
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)

        End Try
    End Sub

    ''' <summary>
    ''' Each tab change reloads the form data through Parādīt. The first tab is the exception and is
    ''' loaded once in frmoptio3_Load.
    ''' </summary>
    Private Sub DotNetBarTabcontrol1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotNetBarTabcontrol1.SelectedIndexChanged
        Parādīt()
    End Sub

    ''' <summary>
    ''' Stores a tax e-service certificate. The file name and today's date are saved per user, and
    ''' the file's whole text is saved under a key ending in Sistēmdati.LietID.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles btn_LoadCertificate.Click

        If DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Vai vēlies ievadīt jauno VID EDS API sertifikāta failu?" & System.Environment.NewLine & "Konkrētam sertifikātam ir jāatbilst konkrētam uzņēmumam!", Msg.DMsg.MsgButtons.YesNo, DMsg.MsgIcons.Question, "") = DialogResult.Yes Then

        Else
            Exit Sub
        End If

        ' The file dialog is only reached after the user answers Yes. Any other answer leaves the
        ' stored certificate untouched.
        Try
            Using f As New OpenFileDialog()
                f.Multiselect = False
                f.CheckFileExists = True
                f.CheckPathExists = True
                f.ShowReadOnly = False
                f.FileName = ""
                f.DefaultExt = "*.key"
                f.Filter = "API Certificate file(*.key)|*.key"
                f.Title = "VID EDS API sertifikāta faila piesaistīšana"
                f.ShowDialog()

                If f.FileName = "" Then
                    DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija(), "Fails nav izvēlēts! Atkārtojiet veikt piesaisti!", Msg.DMsg.MsgButtons.OK, DMsg.MsgIcons.Error, "")
                    Exit Sub
                End If

                If Zalktis_Citi.Dažādi.ExistFile(f.FileName) Then
                    ' The full path goes in Tag, for reading the file below, while the text box
                    ' shows only the name. For example, "C:\certs\firma.key" appears as "firma".
                    tb_VIDEDSAPICertificate.Tag = f.FileName
                    tb_VIDEDSAPICertificate.Text = System.IO.Path.GetFileNameWithoutExtension(f.FileName)
                    tb_VIDEDSCertificateDate.Text = Date.Now.ToString("dd-MM-yyyy")
                End If
            End Using

            ' The three saves run after the dialog block whether or not a new file was accepted.
            ' They use whatever the text boxes and Tag hold at that point.
            Zalktis_DB.DatuIevade.SetAtslegaByUserID("vid-eds-api-sertifikats", tb_VIDEDSAPICertificate.Text.Trim)
            Zalktis_DB.DatuIevade.SetAtslegaByUserID("vid-eds-api-datums", tb_VIDEDSCertificateDate.Text)
            Zalktis_DB.DatuIevade.SetAtslegaLong("vid-eds-api-sertifikats-" & Sistēmdati.LietID, System.IO.File.ReadAllText(tb_VIDEDSAPICertificate.Tag.ToString.Trim))
        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try

    End Sub

    ''' <summary>
    ''' Blanks the same three stored values that Button8_Click writes, then empties the matching
    ''' fields and Tag.
    ''' </summary>
    Private Sub btn_ClearCertificate_Click(sender As Object, e As EventArgs) Handles btn_ClearCertificate.Click
        Try

            Zalktis_DB.DatuIevade.SetAtslegaByUserID("vid-eds-api-sertifikats", "")
            Zalktis_DB.DatuIevade.SetAtslegaByUserID("vid-eds-api-datums", "")
            Zalktis_DB.DatuIevade.SetAtslegaLong("vid-eds-api-sertifikats-" & Sistēmdati.LietID, "")
            tb_VIDEDSAPICertificate.Text = ""
            tb_VIDEDSCertificateDate.Text = ""
            tb_VIDEDSAPICertificate.Tag = ""

        Catch ex As Exception
            Logs.WriterExceptionLogRecord(ex, "", Logs.Channels.FileDbPaz)
        End Try
    End Sub

End Class
