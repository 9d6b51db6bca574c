-- The code database kodi.vdb6 (read through the VistaDB stand-in in stubs/VistaDB, a SQLite
-- file): units of measure, key/value settings, report texts, stored files and banks. The build
-- makes it next to the program.
CREATE TABLE Units (UnitsID INTEGER PRIMARY KEY AUTOINCREMENT, MervienibaLV NVARCHAR(50) COLLATE NOCASE NOT NULL, MervienibaEN NVARCHAR(50) COLLATE NOCASE NOT NULL, UneceCode NVARCHAR(10) COLLATE NOCASE NOT NULL);
CREATE TABLE KeyPairs (KeyPairsID INTEGER PRIMARY KEY AUTOINCREMENT, Atslega NVARCHAR(255) COLLATE NOCASE NOT NULL, [Values] NTEXT COLLATE NOCASE, Notes NTEXT COLLATE NOCASE);
CREATE TABLE Reports (ReportsID INTEGER PRIMARY KEY AUTOINCREMENT, Kods NVARCHAR(100) COLLATE NOCASE NOT NULL, Saturs NTEXT COLLATE NOCASE NOT NULL, LastChange DATETIME NOT NULL);
CREATE TABLE Files (FilesID INTEGER PRIMARY KEY AUTOINCREMENT, FileName NVARCHAR(255) COLLATE NOCASE NOT NULL, FileContent VARBINARY NOT NULL);
CREATE TABLE zBanka (zBankaID INTEGER PRIMARY KEY AUTOINCREMENT, Nosaukums NVARCHAR(255) COLLATE NOCASE NOT NULL, Kods NVARCHAR(20) COLLATE NOCASE NOT NULL);
-- The units the invoice windows offer and the e-invoice codes them by (UN/ECE Recommendation 20);
-- "gab." is the unit a new invoice line starts with.
INSERT INTO Units (MervienibaLV, MervienibaEN, UneceCode) VALUES ('gab.', 'pcs', 'C62'), ('kg', 'kg', 'KGM'), ('t', 't', 'TNE'), ('l', 'l', 'LTR'), ('m', 'm', 'MTR'), ('m2', 'm2', 'MTK'), ('m3', 'm3', 'MTQ'), ('km', 'km', 'KMT'), ('st.', 'h', 'HUR'), ('kompl.', 'set', 'SET');
-- The address (host:port) of the EDS security-token service that CalculateTalons asks over https
-- (frmalguatskaitesVSAOI): here the local replacement's https port (stubs/LocalServices, start.sh).
INSERT INTO KeyPairs (Atslega, [Values]) VALUES ('urlskaitlislv', '127.0.0.1:5798');
-- The fixed-asset inventory act (frmplatskaites, Button4): a report text in the form the FastReport
-- stand-in reads. Tabula01 holds the assets; Name, Regnr, Adrese, Atlase and InvKom1-3 are set by the window.
INSERT INTO Reports (Kods, Saturs, LastChange) VALUES ('fr_pl01', '<?xml version="1.0" encoding="utf-8"?>
<Report Name="fr_pl01">
  <ReportPage Name="Page1" PaperWidth="210" PaperHeight="297" LeftMargin="15" TopMargin="10" RightMargin="10" BottomMargin="10">
    <ReportTitleBand Name="ReportTitle1" Height="172">
      <TextObject Name="Text1" Left="0" Top="0" Width="700" Height="22" Text="[Name]" Font="Arial, 11pt, style=Bold" HorzAlign="Center"/>
      <TextObject Name="Text2" Left="0" Top="24" Width="700" Height="18" Text="[Regnr]" HorzAlign="Center"/>
      <TextObject Name="Text3" Left="0" Top="42" Width="700" Height="18" Text="[Adrese]" HorzAlign="Center"/>
      <TextObject Name="Text4" Left="0" Top="70" Width="700" Height="26" Text="Pamatlīdzekļu inventarizācijas akts" Font="Arial, 13pt, style=Bold" HorzAlign="Center"/>
      <TextObject Name="Text5" Left="0" Top="102" Width="700" Height="40" Text="[Atlase]" Font="Arial, 9pt" CanGrow="true"/>
      <TextObject Name="Text6" Left="0" Top="150" Width="90" Height="20" Text="Inv. nr." Font="Arial, 9pt, style=Bold"/>
      <TextObject Name="Text7" Left="90" Top="150" Width="80" Height="20" Text="Kart. nr." Font="Arial, 9pt, style=Bold"/>
      <TextObject Name="Text8" Left="170" Top="150" Width="250" Height="20" Text="Nosaukums" Font="Arial, 9pt, style=Bold"/>
      <TextObject Name="Text9" Left="420" Top="150" Width="60" Height="20" Text="Grupa" Font="Arial, 9pt, style=Bold"/>
      <TextObject Name="Text10" Left="480" Top="150" Width="120" Height="20" Text="Uzskaites vērtība" Font="Arial, 9pt, style=Bold" HorzAlign="Right"/>
      <TextObject Name="Text11" Left="610" Top="150" Width="90" Height="20" Text="Faktiski" Font="Arial, 9pt, style=Bold" HorzAlign="Center"/>
      <LineObject Name="Line1" Left="0" Top="170" Width="700" Height="0"/>
    </ReportTitleBand>
    <DataBand Name="Data1" DataSource="Tabula01" Height="20">
      <TextObject Name="Text12" Left="0" Top="2" Width="90" Height="18" Text="[Tabula01.PLinvnr]" Font="Arial, 9pt"/>
      <TextObject Name="Text13" Left="90" Top="2" Width="80" Height="18" Text="[Tabula01.PLkartnr]" Font="Arial, 9pt"/>
      <TextObject Name="Text14" Left="170" Top="2" Width="250" Height="18" Text="[Tabula01.PLnosaukums]" Font="Arial, 9pt"/>
      <TextObject Name="Text15" Left="420" Top="2" Width="60" Height="18" Text="[Tabula01.PLgrupakods]" Font="Arial, 9pt"/>
      <TextObject Name="Text16" Left="480" Top="2" Width="120" Height="18" Text="[Tabula01.PLsumma]" Font="Arial, 9pt" HorzAlign="Right"/>
    </DataBand>
    <ReportSummaryBand Name="ReportSummary1" Height="140">
      <LineObject Name="Line2" Left="0" Top="4" Width="700" Height="0"/>
      <TextObject Name="Text17" Left="0" Top="20" Width="700" Height="20" Text="Inventarizācijas komisija:" Font="Arial, 10pt, style=Bold"/>
      <TextObject Name="Text18" Left="0" Top="50" Width="400" Height="20" Text="[InvKom1]"/>
      <TextObject Name="Text19" Left="420" Top="50" Width="280" Height="20" Text="_______________________"/>
      <TextObject Name="Text20" Left="0" Top="80" Width="400" Height="20" Text="[InvKom2]"/>
      <TextObject Name="Text21" Left="420" Top="80" Width="280" Height="20" Text="_______________________"/>
      <TextObject Name="Text22" Left="0" Top="110" Width="400" Height="20" Text="[InvKom3]"/>
      <TextObject Name="Text23" Left="420" Top="110" Width="280" Height="20" Text="_______________________"/>
    </ReportSummaryBand>
    <PageFooterBand Name="PageFooter1" Height="20">
      <TextObject Name="Text24" Left="0" Top="0" Width="700" Height="18" Text="[PageN]" Font="Arial, 8pt" HorzAlign="Right"/>
    </PageFooterBand>
  </ReportPage>
</Report>', '2025-01-01 00:00:00');
-- The profit-and-loss statement from 2022 (frmpar001v3, Drukāt): Tabula01 holds the statement's
-- lines as the grid shows them; Name, Regnr, Adrese and Periods are set by the window.
INSERT INTO Reports (Kods, Saturs, LastChange) VALUES ('fr_par001v3', '<?xml version="1.0" encoding="utf-8"?>
<Report Name="fr_par001v3">
  <ReportPage Name="Page1" PaperWidth="210" PaperHeight="297" LeftMargin="15" TopMargin="10" RightMargin="10" BottomMargin="10">
    <ReportTitleBand Name="ReportTitle1" Height="150">
      <TextObject Name="Text1" Left="0" Top="0" Width="700" Height="22" Text="[Name]" Font="Arial, 11pt, style=Bold"/>
      <TextObject Name="Text2" Left="0" Top="24" Width="700" Height="18" Text="[Regnr]"/>
      <TextObject Name="Text3" Left="0" Top="42" Width="700" Height="18" Text="[Adrese]"/>
      <TextObject Name="Text4" Left="0" Top="70" Width="700" Height="26" Text="Peļņas vai zaudējumu aprēķins (pēc izdevumu funkcijām)" Font="Arial, 13pt, style=Bold" HorzAlign="Center"/>
      <TextObject Name="Text5" Left="0" Top="98" Width="700" Height="18" Text="[Periods]" HorzAlign="Center"/>
      <TextObject Name="Text6" Left="0" Top="128" Width="30" Height="20" Text="Nr." Font="Arial, 9pt, style=Bold"/>
      <TextObject Name="Text7" Left="30" Top="128" Width="400" Height="20" Text="Posteņa nosaukums" Font="Arial, 9pt, style=Bold"/>
      <TextObject Name="Text8" Left="430" Top="128" Width="50" Height="20" Text="Rindas" Font="Arial, 9pt, style=Bold" HorzAlign="Center"/>
      <TextObject Name="Text9" Left="480" Top="128" Width="110" Height="20" Text="Pārskata gadā" Font="Arial, 9pt, style=Bold" HorzAlign="Right"/>
      <TextObject Name="Text10" Left="590" Top="128" Width="110" Height="20" Text="Iepriekšējā gadā" Font="Arial, 9pt, style=Bold" HorzAlign="Right"/>
      <LineObject Name="Line1" Left="0" Top="148" Width="700" Height="0"/>
    </ReportTitleBand>
    <DataBand Name="Data1" DataSource="Tabula01" Height="20" CanGrow="true">
      <TextObject Name="Text11" Left="0" Top="2" Width="30" Height="18" Text="[Tabula01.Nr]" Font="Arial, 9pt"/>
      <TextObject Name="Text12" Left="30" Top="2" Width="400" Height="18" Text="[Tabula01.Postenis]" Font="Arial, 9pt" CanGrow="true"/>
      <TextObject Name="Text13" Left="430" Top="2" Width="50" Height="18" Text="[Tabula01.Kods]" Font="Arial, 9pt" HorzAlign="Center"/>
      <TextObject Name="Text14" Left="480" Top="2" Width="110" Height="18" Text="[Tabula01.Parskgbeigas]" Font="Arial, 9pt" HorzAlign="Right"/>
      <TextObject Name="Text15" Left="590" Top="2" Width="110" Height="18" Text="[Tabula01.Ieprgbeigas]" Font="Arial, 9pt" HorzAlign="Right"/>
    </DataBand>
    <PageFooterBand Name="PageFooter1" Height="20">
      <TextObject Name="Text16" Left="0" Top="0" Width="700" Height="18" Text="[PageN]" Font="Arial, 8pt" HorzAlign="Right"/>
    </PageFooterBand>
  </ReportPage>
</Report>', '2025-01-01 00:00:00');
