' The invoice settings window the invoice windows open with their "Uzstādījumi" button (Frmrekins,
' frmunirekins): the settings (Atslega keys) that the invoice windows and their prints read and no other
' window writes — the print's logo, stamp and top margin, the bank details variants, the e-invoice bank
' accounts, the signature lines, the footer text, the document names, the numbering shown, and the
' invoice e-mail sending (mode 0 none, 1 own SMTP server, 2 Outlook; the SMTP server; copy address;
' covering letter).
Friend Class frmrekins_uzst

    ''' <summary>
    ''' One row a setting: the caption shown and the key it is kept under. The footer text spreads
    ''' over two keys of 255 characters, as the prints join them.
    ''' </summary>
    Private ReadOnly Uzstādījumi As String(,) = {
        {"Logo attēla fails", "rekins-bilde"},
        {"Zīmoga attēla fails (pie paraksta)", "rekins-zimogsuzparaksta"},
        {"Brīvā vieta lapas augšā, cm", "rekins-briva-augsa-cm"},
        {"Bankas rekvizīti, 1.variants", "frmrekins_bankas_rekviziti"},
        {"Bankas rekvizīti, 2.variants", "frmrekins_bankas_rekviziti1"},
        {"Bankas rekvizīti, 3.variants", "frmrekins_bankas_rekviziti2"},
        {"Bankas rekvizīti treknrakstā (1 - jā)", "frmrekins_bankas_rekviziti-trekninasana"},
        {"E-rēķina bankas konts, 1.variants", "frmrekins_erek_bankas_account1"},
        {"E-rēķina bankas konts, 2.variants", "frmrekins_erek_bankas_account2"},
        {"E-rēķina bankas konts, 3.variants", "frmrekins_erek_bankas_account3"},
        {"Izsniedzēja paraksts, 1.rinda", "rekins-izd-paraksts-1rinda"},
        {"Izsniedzēja vārds, uzvārds", "rekins-vards-uzv"},
        {"Izsniedzēja paraksts, 2.rinda", "rekins-izd-paraksts-2rinda"},
        {"Izsniedzēja paraksts, 3.rinda", "rekins-izd-paraksts-3rinda"},
        {"Saņēmēja paraksts, 1.rinda", "rekins-san-paraksts-1rinda"},
        {"Saņēmēja paraksts, 2.rinda", "rekins-san-paraksts-2rinda"},
        {"Saņēmēja paraksts, 3.rinda", "rekins-san-paraksts-3rinda"},
        {"Saņēmēja paraksts, 4.rinda", "rekins-san-paraksts-4rinda"},
        {"Invoice: izsniedzēja paraksts, 1.rinda", "rekins-invoice-paraksts-01rinda"},
        {"Invoice: izsniedzēja paraksts, 2.rinda", "rekins-invoice-paraksts-02rinda"},
        {"Invoice: izsniedzēja paraksts, 3.rinda", "rekins-invoice-paraksts-03rinda"},
        {"Invoice: izsniedzēja paraksts, 4.rinda", "rekins-invoice-paraksts-04rinda"},
        {"Invoice: saņēmēja paraksts, 1.rinda", "rekins-invoice-paraksts-11rinda"},
        {"Invoice: saņēmēja paraksts, 2.rinda", "rekins-invoice-paraksts-12rinda"},
        {"Invoice: saņēmēja paraksts, 3.rinda", "rekins-invoice-paraksts-13rinda"},
        {"Invoice: saņēmēja paraksts, 4.rinda", "rekins-invoice-paraksts-14rinda"},
        {"Invoice: saņēmējs ir pircējs (1 - jā)", "rekins-payer"},
        {"Teksts rēķina apakšā", "rekins-apaksdala-teksts"},
        {"Teksts rēķinam par kokmateriālu pakalpojumiem", "frmrekins_uzst_kokrekins"},
        {"Teksts rēķinam par būvniecības pakalpojumiem", "frmrekins_uzst_buvrekins"},
        {"Rādīt kontējumu (1 - jā)", "rekins-radit-kontejumu"},
        {"Kārtas numurs izdrukā (0 - unikālais, 1 - gada)", "rekins-radit-unik0-vai-gada1"},
        {"Brīdināt par neaktīvu klientu (1 - jā)", "frmrekins-aktivs"},
        {"Pakalpojumu saraksts pēc (0 - nosaukuma, 1 - koda, 2 - ievades)", "rekins-kartot-pakalpojumu-ievades-sarakstu"},
        {"Dokumenta nosaukums 1", "frmrekins-nosaukums-01"},
        {"Dokumenta nosaukums 2", "frmrekins-nosaukums-02"},
        {"Dokumenta nosaukums 3", "frmrekins-nosaukums-03"},
        {"Dokumenta nosaukums 4", "frmrekins-nosaukums-04"},
        {"Dokumenta nosaukums 5", "frmrekins-nosaukums-05"},
        {"Dokumenta nosaukums 6", "frmrekins-nosaukums-06"},
        {"Dokumenta nosaukums 7", "frmrekins-nosaukums-07"},
        {"Dokumenta nosaukums 8", "frmrekins-nosaukums-08"},
        {"Dokumenta nosaukums 9", "frmrekins-nosaukums-09"},
        {"Dokumenta nosaukums 10", "frmrekins-nosaukums-10"},
        {"E-pasta sūtīšana (0 - nesūtīt, 1 - SMTP serveris, 2 - Outlook)", "automatizetais-epasta-sutisanas-veids"},
        {"Sūtītāja e-pasta adrese", "Epasts-Adrese"},
        {"SMTP servera adrese", "Epasts-ServeraAdrese"},
        {"SMTP servera ports", "Epasts-ServeraPorts"},
        {"SMTP lietotājvārds", "Epasts-lietotajvards"},
        {"SMTP parole", "Epasts-lietotajaparole"},
        {"SMTP ar SSL (1 - jā)", "Epasts-Enable-SSL"},
        {"Kopija uz e-pasta adresi", "Kopijas-uz-Epasts-Adresi"},
        {"Pavadvēstules teksts", "Epasts-pavadvestule-teksts"}}

    Private Const ApakšdaļasAtslēga As String = "rekins-apaksdala-teksts"

    Private Sub frmrekins_uzst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IGrid1.Cols.Add("Nosaukums", "Uzstādījums", 330)
            IGrid1.Cols.Add("Vertiba", "Vērtība", 420)
            IGrid1.Cols("Nosaukums").CellStyle.ReadOnly = TenTec.Windows.iGridLib.iGBool.iGBTrue
            For i As Integer = 0 To Uzstādījumi.GetUpperBound(0)
                Dim Atslēga As String = Uzstādījumi(i, 1)
                IGrid1.Rows.Add()
                IGrid1.Rows(i).Tag = Atslēga
                IGrid1.Cells(i, "Nosaukums").Value = Uzstādījumi(i, 0)
                If Atslēga = ApakšdaļasAtslēga Then
                    IGrid1.Cells(i, "Vertiba").Value = DatuIegūšana.GetAtslega(Atslēga) & DatuIegūšana.GetAtslega(Atslēga & "1")
                Else
                    IGrid1.Cells(i, "Vertiba").Value = DatuIegūšana.GetAtslega(Atslēga)
                End If
            Next
        Catch ex As Exception
            ErrorSystem.KludaEx("frmrekins_uzst_Load", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every row back under its key. The footer text is cut into its two keys of 255
    ''' characters each; anything longer is dropped, as SetAtslega does for a single key.
    ''' </summary>
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            For i As Integer = 0 To IGrid1.Rows.Count - 1
                Dim Atslēga As String = CStr(IGrid1.Rows(i).Tag)
                Dim Vērtība As String = Convert.ToString(IGrid1.Cells(i, "Vertiba").Value).Trim
                If Atslēga = ApakšdaļasAtslēga Then
                    DatuIevade.SetAtslega(Atslēga, If(Vērtība.Length > 255, Vērtība.Substring(0, 255), Vērtība))
                    DatuIevade.SetAtslega(Atslēga & "1", If(Vērtība.Length > 255, Vērtība.Substring(255), ""))
                Else
                    DatuIevade.SetAtslega(Atslēga, Vērtība)
                End If
            Next
            Me.Close()
        Catch ex As Exception
            ErrorSystem.KludaEx("frmrekins_uzst btn_Save_Click", ex)
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

End Class
