' Loads the stored settings for whichever tab of DotNetBarTabcontrol1 is selected into that tab's
' controls. Values come from key/value lookups in Zalktis_DB.DatuIegūšana, from tables read
' through Zalktis_DAL.DAL, and in one case from a direct VistaDB reader. The field
' IepriekšējaisTabName is the state that ties loading to saving. Before a new tab is filled, a
' non-empty name causes Saglabāt to run for the tab being left. The new tab's name is then stored,
' and it is cleared again when the tab name is unknown or when loading fails, so that the next
' switch does not call Saglabāt.
Imports Msg

Partial Public Class frmoptio3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; Parādīt only writes their
    ''' Text, SelectedIndex, Checked or Image.
    ''' </summary>
    Public WithEvents txtEPasts As TextBox
    Public WithEvents Text17 As TextBox
    Public WithEvents txtIlnNr As TextBox
    Public WithEvents Text8 As TextBox
    Public WithEvents Text6 As TextBox
    Public WithEvents Combo3 As ComboBox
    Public WithEvents Text1 As TextBox
    Public WithEvents TextBox2 As TextBox
    Public WithEvents Text2 As TextBox
    Public WithEvents Text3 As TextBox
    Public WithEvents Text4 As TextBox
    Public WithEvents TextBox1 As TextBox
    Public WithEvents Text5 As TextBox
    Public WithEvents Text7 As TextBox
    Public WithEvents Text9 As TextBox
    ''' <summary>
    ''' IGrid2 receives structural units under column keys "ID", "2" to "5", and IGrid1 receives
    ''' rates under column key "PVN"; those column keys must already exist on the grids before
    ''' Parādīt writes cells.
    ''' </summary>
    Private WithEvents IGrid2 As TenTec.Windows.iGridLib.iGrid
    Private WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Public WithEvents TextBox3 As TextBox
    Public WithEvents Text21 As TextBox
    Public WithEvents TextBox11 As TextBox
    Public WithEvents Text38 As TextBox
    Public WithEvents Text18 As TextBox
    ''' <summary>
    ''' These signature text boxes are filled from the "ppr-v1-..." keys when the Pavadzimes tab is
    ''' opened.
    ''' </summary>
    Public WithEvents tbPavpilnsparaksts As TextBox
    Public WithEvents tbPav14paraksts As TextBox
    Public WithEvents tbPav13paraksts As TextBox
    Public WithEvents tbPav12paraksts As TextBox
    Public WithEvents tbPav11paraksts As TextBox
    Public WithEvents tbPav4paraksts As TextBox
    Public WithEvents tbPav3paraksts As TextBox
    Public WithEvents tbPav2paraksts As TextBox
    Public WithEvents tbPav1paraksts As TextBox
    Public WithEvents tbPavparakstsapaksejais As TextBox
    Public WithEvents Label46 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both picture boxes get their image from a file path stored in a key, and the path itself is
    ''' shown in Label46 or Label40.
    ''' </summary>
    Public WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents PictureBoxPavadzimeV3 As System.Windows.Forms.PictureBox
    Public WithEvents Text22 As TextBox
    Public WithEvents Combo2 As ComboBox
    Public WithEvents Combo1 As ComboBox
    Public WithEvents ComboBox4 As ComboBox
    Public WithEvents Combo6 As ComboBox
    Public WithEvents Combo4 As ComboBox
    Public WithEvents Check4 As CheckBox
    Public WithEvents Check3 As CheckBox
    Public WithEvents Text13 As TextBox
    Public WithEvents Text14 As TextBox
    Public WithEvents Text15 As TextBox
    Public WithEvents Text16 As TextBox


    ''' <summary>
    ''' Runs once per tab change and branches on the selected tab's name, filling only that tab's
    ''' controls.
    ''' </summary>
    Private Sub Parādīt()
        Dim pos As Integer
        Try
            ' A non-empty name means another tab's controls still hold loaded values, so Saglabāt
            ' must run before they are overwritten or abandoned; the name is cleared straight
            ' after, so a failure reading the new tab cannot leave the old name behind.
            If IepriekšējaisTabName <> "" Then
                Saglabāt() 'Nepieciešams saglabāt procesā esošo tabu!
                IepriekšējaisTabName = ""
            End If
            ' Shared by the Uznemumarekviziti and DatuApmaina branches, each of which fills it
            ' from a multi-key lookup.
            Dim Atbilde() As String = Nothing

            ' The name is recorded before any loading, so if loading throws, the catch block has
            ' to clear it again to stop the next call saving a half-filled tab.
            IepriekšējaisTabName = DotNetBarTabcontrol1.SelectedTab.Name

            ' Both sides are lowercased, so a tab named "banka" or "BANKA" still reaches the
            ' "Banka" branch.
            Select Case IepriekšējaisTabName.ToLower
                Case "Uznemumarekviziti".ToLower
                    ' The assignments below read the result by position, so the order of keys here
                    ' and the index used for each control must be changed together.
                    Atbilde = Zalktis_DB.DatuIegūšana.GetMultiKeyValues( _
                        {"Company", "NMR", "PVN", "IlnNr", "Adresscity", "Adressstreet", "PostalID", "Phone", _
                         "Direktors", "DirektorsAmats", "Gramatvedis", "GramatvedisAmats", "VietejaVID", _
                         "atbildigapersona", "Epasts"})
                    pos = 2091 : Text1.Text = Atbilde(0)
                    pos = 2092 : Text2.Text = Atbilde(1)
                    pos = 2093 : Text3.Text = Atbilde(2)
                    pos = 2094 : txtIlnNr.Text = Atbilde(3)
                    pos = 2095 : Text4.Text = Atbilde(4)
                    pos = 2096 : Text5.Text = Atbilde(5)
                    pos = 2097 : Text6.Text = Atbilde(6)
                    pos = 2100 : Text7.Text = Atbilde(7)
                    pos = 2110 : Text8.Text = Atbilde(8)
                    pos = 2111 : TextBox1.Text = Atbilde(9)
                    pos = 2120 : Text9.Text = Atbilde(10)
                    pos = 2121 : TextBox2.Text = Atbilde(11)
                    pos = 2170 : Text17.Text = Atbilde(12)
                    pos = 1990
                    ' Val of an empty or non-numeric value is 0, which selects the first item; a
                    ' stored value at or above the item count gives no selection instead of an
                    ' out-of-range index, e.g. "4" with three items leaves Combo3 at -1.
                    If CInt(Val(Atbilde(13))) < Combo3.Items.Count Then
                        pos = 2000
                        Combo3.SelectedIndex = Val(Atbilde(13))
                    Else
                        Combo3.SelectedIndex = -1
                        pos = 2010
                    End If

                    txtEPasts.Text = Atbilde(14)

                Case "Strukturvienibas".ToLower

                    ' Clearing first stops rows from piling up each time the tab is reopened.
                    IGrid2.Rows.Clear()
                    pos = 4450
                    ' Only Personal rows with Tips = 10 whose Tips1 equals PasuPersonalID are
                    ' listed; the ID is concatenated into the SQL text.
                    Dim Dt As DataTable = Zalktis_DAL.DAL.GetDataTable(Name, "SELECT * FROM Personal WHERE Tips = 10 and Tips1 = " & Zalktis_DB.DatuIegūšana.PasuPersonalID)
                    pos = 4470
                    For Each Dr As DataRow In Dt.Rows
                        pos = 4480 : IGrid2.Rows.Add()
                        ' Each cell targets the row just added, at index Count - 1; a DBNull in
                        ' any of these columns makes CType throw InvalidCastException, which
                        ' leaves the grid partly filled and goes to the catch block.
                        pos = 4490 : IGrid2.Cells(IGrid2.Rows.Count - 1, "ID").Value = CType(Dr("PersonalID"), Integer)
                        pos = 4500 : IGrid2.Cells(IGrid2.Rows.Count - 1, "2").Value = CType(Dr("Name"), String)
                        pos = 4510 : IGrid2.Cells(IGrid2.Rows.Count - 1, "3").Value = CType(Dr("Adressstreet"), String)
                        pos = 4520 : IGrid2.Cells(IGrid2.Rows.Count - 1, "4").Value = CType(Dr("AdressCity"), String)
                        pos = 4530 : IGrid2.Cells(IGrid2.Rows.Count - 1, "5").Value = CType(Dr("Pastaindekss"), String)
                        pos = 4590
                    Next
                    pos = 4600 : Dt.Dispose()
                    ' Sizing runs once after all rows exist rather than per row.
                    pos = 4610 : IGrid2.Rows.AutoHeight()
                    pos = 4620 : IGrid2.Cols.AutoWidth()

                Case "Sistema".ToLower
                    IGrid1.Rows.Clear()
                    ' The count key selects how many numbered rate keys to read: a count of 3
                    ' reads PVNLikmes1, PVNLikmes2 and PVNLikmes3, and an empty count gives 0, so
                    ' the grid stays empty.
                    Dim PVN As Integer = Val(Zalktis_DB.DatuIegūšana.GetAtslega("PVNLikmjuSkaits"))
                    For x As Integer = 1 To PVN
                        IGrid1.Rows.Add()
                        ' Rates are parsed with the invariant culture, so stored values need a '.'
                        ' decimal separator whatever the user's locale; an empty rate key makes
                        ' Decimal.Parse throw FormatException.
                        IGrid1.Cells(IGrid1.Rows.Count - 1, "PVN").Value = Decimal.Parse(Zalktis_DB.DatuIegūšana.GetAtslega("PVNLikmes" & x), System.Globalization.CultureInfo.InvariantCulture)
                    Next
                    IGrid1.Cols.AutoWidth()
                    IGrid1.Rows.AutoHeight()

                    Label53.Text = Sistēmdati.BilancesValuta

                Case "RezervesKopijas".ToLower
                    ' Only the backup folder path is loaded for this tab.
                    TXTBFailaAdreseuzDBrezervesVietu.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-rezerveskopijas-mape")

                Case "Pavadzimes".ToLower
                    ' Val turns an empty key into 0, so the warning combo falls back to its first
                    ' item.
                    pos = 3720 : Text18.Text = Zalktis_DB.DatuIegūšana.GetAtslega("pz-briva-augsa-cm")
                    pos = 3740 : CB_NolPav_Bridin_Par_Neg_Atlikumu.SelectedIndex = Val(Zalktis_DB.DatuIegūšana.GetAtslega("pz-bridinatparnegativuatlikumu"))

                    pos = 3810 : Text21.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-vards-uzv")
                    pos = 3820 : TextBox11.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-datums")
                    ' The footer text is read with GetKeyLongValues rather than GetAtslega, as is
                    ' the HTML body on the Druka tab.
                    pos = 3871 : Text38.Text = Zalktis_DB.DatuIegūšana.GetKeyLongValues("ppr-apaksdala-teksts")
                    pos = 3872 : TextBox3.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-dok-nosaukums")


                    pos = 3970
                    ' The label holds the image path that is checked and loaded further down.
                    Label46.Text = Zalktis_DB.DatuIegūšana.GetAtslega("pavadzime-bilde")
                    tbPav1paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-1paraksts")
                    tbPav2paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-2paraksts")
                    tbPav3paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-3paraksts")
                    tbPav4paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-4paraksts")

                    tbPav11paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-11paraksts")
                    tbPav12paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-12paraksts")
                    tbPav13paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-13paraksts")
                    tbPav14paraksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-14paraksts")

                    tbPavpilnsparaksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-pilnsparaksts")
                    ' Four keys are joined with no separator into one text box.
                    tbPavparakstsapaksejais.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais") &
                    Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais1") &
                    Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais2") &
                    Zalktis_DB.DatuIegūšana.GetAtslega("ppr-v1-parakstsapaksejais3")

                    TextBoxBankaTeksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-banka-v3")
                    TextBoxTitulTeksts.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-labeltituls-3")
                    Label40.Text = Zalktis_DB.DatuIegūšana.GetAtslega("ppr-bilde-v3")

                    ' An image is loaded only when its file exists. The old image is disposed only
                    ' after the new one is assigned, so the picture box never holds a disposed
                    ' image. Image.FromFile keeps the new file locked while the image is in use.
                    If Zalktis_Citi.Dažādi.ExistFile(Label46.Text) Then
                        Dim oldImage As Image = PictureBox1.Image
                        PictureBox1.Image = Image.FromFile(Label46.Text)
                        If oldImage IsNot Nothing Then oldImage.Dispose()
                    End If
                    If Zalktis_Citi.Dažādi.ExistFile(Label40.Text) Then
                        Dim oldImage As Image = PictureBoxPavadzimeV3.Image
                        PictureBoxPavadzimeV3.Image = Image.FromFile(Label40.Text)
                        If oldImage IsNot Nothing Then oldImage.Dispose()
                    End If

                Case "Banka".ToLower  'Tika atvērta Banka tabulapa!
                    Dim dt As DataTable
                    pos = 4020 : Combo1.Tag = "" 'tas patur iepriekš izvēlēto banku

                    ' Combo1 lists account numbers of Account rows with Tips = 2 in table order;
                    ' ComboBox1 below gets the same rows sorted by Konts, with their names.
                    pos = 4040 : dt = Zalktis_DAL.DAL.GetDataTable(Name, "SELECT * FROM Account WHERE Tips = 2")
                    pos = 4060 : Combo1.Items.Clear()
                    pos = 4070
                    For Each Dr As DataRow In dt.Rows
                        pos = 4080 : Combo1.Items.Add(CType(Dr("Konts"), String))
                        pos = 4100
                    Next
                    ' The table variable is reused for the second Account query.
                    pos = 4110 : dt.Clear() : dt.Dispose()

                    ' Banks are read through their own connection built from
                    ' Globals.ConnectienStringForCode; the Using blocks close the connection and
                    ' command even if reading throws.
                    Using Savienojums As New VistaDB.Provider.VistaDBConnection(Globals.ConnectienStringForCode)
                        Using Komanda As New VistaDB.Provider.VistaDBCommand("", Savienojums)
                            Savienojums.Open()
                            Combo2.Items.Clear()
                            Komanda.CommandText = "SELECT * FROM zBanka ORDER BY Nosaukums"
                            Dim Lasītājs As VistaDB.Provider.VistaDBDataReader = Komanda.ExecuteReader
                            Do While Lasītājs.Read
                                ' Each item carries the bank ID, name and code as a ComboIeraksts,
                                ' in Nosaukums order.
                                Combo2.Items.Add(New Zalktis_Citi.ComboIeraksts(CType(Lasītājs("zBankaID"), Integer), CType(Lasītājs("Nosaukums"), String), CType(Lasītājs("Kods"), String)))
                            Loop
                            Lasītājs.Close()
                        End Using
                    End Using
                    ' The first account is selected only after the list is filled, and only if it
                    ' is not empty.
                    pos = 4320 : If Combo1.Items.Count > 0 Then Combo1.SelectedIndex = 0
                    pos = 4330 : Text22.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmmu-mu-skaits")

                    pos = 3590
                    dt = Zalktis_DAL.DAL.GetDataTable(Name, "SELECT * FROM Account WHERE Tips=2 ORDER BY Konts")
                    pos = 3600
                    ComboBox1.Items.Clear()
                    For Each Dr As DataRow In dt.Rows
                        pos = 3610 : ComboBox1.Items.Add(CType(Dr("Konts"), String) & " - " & CType(Dr("Nosaukums"), String))
                        ' Each account's flag is read from the key formed from its number plus
                        ' "Pazime", e.g. account "2620" reads "2620Pazime". If several accounts
                        ' are flagged 1, the last one in Konts order stays selected; if none are,
                        ' ComboBox1 keeps no selection after Clear.
                        pos = 3635 : If Val(Zalktis_DB.DatuIegūšana.GetAtslega(CType(Dr("Konts"), String) & "Pazime")) = 1 Then ComboBox1.SelectedIndex = ComboBox1.Items.Count - 1
                        pos = 3650
                    Next
                    pos = 3660 : dt.Clear()

                Case "ParejieDati".ToLower   'Tika atvērta otrā tabulīte
                    pos = 5300
                    pos = 5310
                    Combo6.Items.Clear()
                    ComboBox4.Items.Clear()
                    ' Both printer combos get the same list of installed printers.
                    For Each pn As String In Printing.PrinterSettings.InstalledPrinters
                        pos = 5320 : Combo6.Items.Add(pn)
                        pos = 5321 : ComboBox4.Items.Add(pn)
                        pos = 5322
                    Next
                    ' Index 0 gives each combo a starting choice before the stored printer names
                    ' are applied through Text.
                    pos = 5330 : If Combo6.Items.Count > 0 Then Combo6.SelectedIndex = 0
                    pos = 5331 : If ComboBox4.Items.Count > 0 Then ComboBox4.SelectedIndex = 0

                    pos = 5340 : Combo6.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Uzlimesprinteris")
                    pos = 5350 : ComboBox4.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Svitrkodaprinteris")
                    pos = 5360
                    If Val(Zalktis_DB.DatuIegūšana.GetAtslega("Svitrkodaprinterisraditpirmsdruku")) = 1 Then
                        CheckBox2.Checked = True
                    Else
                        CheckBox2.Checked = False
                    End If

                    ' The period is stored one-based: "3" selects index 2, and an empty value
                    ' gives 0 - 1 = -1, which the next line replaces with index 0.
                    pos = 4900 : ComboBox2.SelectedIndex = CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("Parskataperiods"))) - 1
                    pos = 4910 : If ComboBox2.SelectedIndex = -1 Then ComboBox2.SelectedIndex = 0

                    pos = 2130 : Text13.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVNlikme")
                    pos = 2140 : Text14.Text = Zalktis_DB.DatuIegūšana.GetAtslega("PVNkonts")
                    pos = 2150 : Text15.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Valzaudej")
                    pos = 2160 : Text16.Text = Zalktis_DB.DatuIegūšana.GetAtslega("Valpelna")

                    pos = 2191
                    If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-nr-kontrole")) = 1 Then
                        Check3.Checked = True
                    Else
                        Check3.Checked = False
                    End If
                    pos = 2192
                    If Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-radit")) = 1 Then
                        Check4.Checked = True
                    Else
                        Check4.Checked = False
                    End If


                    pos = 3220
                    ' An empty Beigbilance shows today. Otherwise Mid reads year, month and day
                    ' from characters 1 to 4, 6 to 7 and 9 to 10, so any separator characters sit
                    ' at positions 5 and 8. A value whose parts do not form a valid date makes the
                    ' Date constructor throw into the catch block.
                    If Trim(Zalktis_DB.DatuIegūšana.GetAtslega("Beigbilance")) = "" Then
                        pos = 3230 : DateTimePicker1.Value = Date.Now
                        pos = 3240
                    Else
                        pos = 3250 : DateTimePicker1.Value = New Date(Val(Mid(Zalktis_DB.DatuIegūšana.GetAtslega("Beigbilance"), 1, 4)), Val(Mid(Zalktis_DB.DatuIegūšana.GetAtslega("Beigbilance"), 6, 2)), Val(Mid(Zalktis_DB.DatuIegūšana.GetAtslega("Beigbilance"), 9, 2)))
                        pos = 3260
                    End If

                    pos = 2030
                    ' Same bounded-index rule as Combo3: a stored value at or past the item count
                    ' leaves Combo4 unselected.
                    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))) < Combo4.Items.Count Then
                        pos = 2040 : Combo4.SelectedIndex = Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmgrama-karta-univaigada"))
                        pos = 2050
                    Else
                        pos = 2060 : Combo4.SelectedIndex = -1
                        pos = 2070
                    End If


                Case "Druka".ToLower
                    ' The two fixed entries are re-added on every visit, so stored index 0 or 1
                    ' maps to them and any larger value leaves no selection.
                    ComboBox7.Items.Clear()
                    pos = 5470 : ComboBox7.Items.Add("Neatļaut sūtīt izdrukas pa e-pastu")
                    pos = 5472 : ComboBox7.Items.Add("Sūtīt, izmantojot jūsu e-pasta SMTP serveri")

                    pos = 5930
                    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-automatizetais-epasta-sutisanas-veids"))) < ComboBox7.Items.Count Then
                        pos = 5940 : ComboBox7.SelectedIndex = Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-automatizetais-epasta-sutisanas-veids"))
                        pos = 5950
                    Else
                        pos = 5960 : ComboBox7.SelectedIndex = -1
                        pos = 5970
                    End If

                    ' The SMTP user name, password, server, port, sender and copy addresses are
                    ' loaded as plain text box values.
                    pos = 5984 : TextBox4.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Epasts-lietotajvards")
                    pos = 5985 : TextBox5.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Epasts-lietotajaparole")
                    pos = 5986 : TextBox6.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Epasts-ServeraAdrese")
                    pos = 5987 : TextBox7.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Epasts-ServeraPorts")
                    pos = 5988 : TextBox8.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Epasts-Adrese")
                    pos = 5989 : TextBox9.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Kopijas-uz-Epasts-Adresi")
                    TBEpastaSubject.Text = Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Epasts-Subject")

                    pos = 6000
                    ' Only a stored 0 (including an empty value, which Val reads as 0) clears the
                    ' SSL box; any other number sets it.
                    If CInt(Val(Zalktis_DB.DatuIegūšana.GetAtslega("frmoptio-Epasts-Enable-SSL"))) = 0 Then
                        CheckBox4.Checked = False
                    Else
                        CheckBox4.Checked = True
                    End If
                    MstHtmlEditor1.BodyHTML = Zalktis_DB.DatuIegūšana.GetKeyLongValues("frmoptio-Epasts-pavadvestule-teksts")


                Case "Aploksne".ToLower
                    ' Only one envelope format exists, so it is always selected.
                    ComboBox3.Items.Clear()
                    ComboBox3.Items.Add("Aploksne DL (110x220 mm)")
                    ComboBox3.SelectedIndex = 0
                    Dim RizekiemVieta As Integer = Val(Zalktis_DB.DatuIegūšana.GetAtslega("araploksnes-firmas-rekv-vieta"))
                    ' Positions outside 1 to 5 fall back to 1, e.g. a stored 0 or 7 checks
                    ' RadioButton1.
                    If RizekiemVieta > 5 Or RizekiemVieta < 1 Then RizekiemVieta = 1
                    If RizekiemVieta = 1 Then
                        RadioButton1.Checked = True
                    ElseIf RizekiemVieta = 2 Then
                        RadioButton2.Checked = True
                    ElseIf RizekiemVieta = 3 Then
                        RadioButton3.Checked = True
                    ElseIf RizekiemVieta = 4 Then
                        RadioButton4.Checked = True
                    ElseIf RizekiemVieta = 5 Then
                        RadioButton5.Checked = True
                    End If

                Case "Noliktava".ToLower
                    ComboBox5.Items.Clear()
                    pos = 8220 : ComboBox5.Items.Add("Nē")
                    pos = 8230 : ComboBox5.Items.Add("Jā")

                    pos = 11020
                    ' The value is clamped to 0 or 1 so it always matches one of the two items
                    ' just added, e.g. a stored 5 selects "Jā".
                    Dim Atcode As Integer = Val(Zalktis_DB.DatuIegūšana.GetAtslega("izejosaspavadzimes_radit_partijas_aili"))
                    pos = 11030 : If Atcode < 0 Then Atcode = 0
                    pos = 11040 : If Atcode > 1 Then Atcode = 1
                    pos = 11050
                    ComboBox5.SelectedIndex = Atcode

                Case "DatuApmaina".ToLower
                    ' The certificate values are read per user with GetMultiKeyValuesbyUserID,
                    ' unlike the company-wide keys on the other tabs.
                    tb_VIDEDScertificate_User.Text = Sistēmdati.LietName

                    Atbilde = Zalktis_DB.DatuIegūšana.GetMultiKeyValuesbyUserID({"vid-eds-api-sertifikats", "vid-eds-api-datums"})
                    ' If either value is missing, both boxes show the placeholder, so a
                    ' certificate is never shown without its date.
                    If Atbilde(0) = "" Or Atbilde(1) = "" Then
                        tb_VIDEDSAPICertificate.Text = "(Nav ievadīts sertifikāts!)"
                        tb_VIDEDSCertificateDate.Text = "(Nav ievadīts sertifikāts!)"
                    Else
                        tb_VIDEDSAPICertificate.Text = Atbilde(0)
                        ' The stored date must be exactly dd-MM-yyyy; it is shown as dd.MM.yyyy,
                        ' and any other format makes ParseExact throw into the catch block.
                        tb_VIDEDSCertificateDate.Text = DateTime.ParseExact(Atbilde(1), "dd-MM-yyyy", System.Globalization.CultureInfo.InvariantCulture).ToString("dd.MM.yyyy")
                    End If

                Case Else
                    ' An unknown tab has nothing to save, so the name is cleared before the
                    ' message names the tab.
                    IepriekšējaisTabName = ""
                    DMsg.ShowMessage(Zalktis_Citi.Dažādi.ZalktisVersija, _
                        "Neeksistē groupnosaukums " & DotNetBarTabcontrol1.SelectedTab.Name & "!",
                       DMsg.MsgButtons.OK, DMsg.MsgIcons.Exclamation, "")

            End Select
        Catch ex As Exception

            ' The log line records both the previous and the selected tab name; clearing the name
            ' afterwards keeps the next tab change from calling Saglabāt for a tab that failed to
            ' load.
            Zalktis_Ex.Logs.WriterExceptionLogRecord(ex, "IepriekšējaisTabName = " & IepriekšējaisTabName & "; pašreizējā seltab = " & DotNetBarTabcontrol1.SelectedTab.Name, Zalktis_Ex.Logs.Channels.FileDbPaz)
            IepriekšējaisTabName = ""
        End Try
    End Sub


End Class
