' Globals is the program's shared state: database connection strings, a Latvian culture, one
' shared OleDbConnection, default window and template sizes, the Sistēmdati system-data record,
' code-value enums, and data-holder classes for persons, prices, client events, salaries,
' documents, postings and work timesheets. All of it lives in a Module, so every member is
' reachable without qualification from anywhere in the project. Fields are set up when the module
' is first touched. Main then sets Sistēmdati.DemoID to 1 before it opens the main form. The
' classes only hold data, apart from GramatojumaKlase, which can also empty its own line
' collections.
Option Explicit On
Option Strict On
Option Infer On
Imports System.Diagnostics.CodeAnalysis
Imports System.Globalization
Imports System.Data.OleDb

Module Globals

    <SuppressMessage("Globalization", "CA1303:Do not pass literals as localized parameters", MessageId:="System.Windows.Forms.Control.set_Text(System.String)")>
    Friend Parole As String = "<DB_PASSWORD>"
    <SuppressMessage("Globalization", "CA1303:Do not pass literals as localized parameters", MessageId:="System.Windows.Forms.Control.set_Text(System.String)")>
    Friend ConnectienStringForCode As String = "Open Mode = SHAREDREADONLY;Password = " & Parole & "; Data Source =" & My.Application.Info.DirectoryPath & "\kodi.vdb6"
    <SuppressMessage("Globalization", "CA1303:Do not pass literals as localized parameters", MessageId:="System.Windows.Forms.Control.set_Text(System.String)")>
    Friend ConnectienStringForCodeOnlyForDeveloping As String = "Open Mode = SingleProcessReadWrite;Password = " & Parole & "; Data Source =Z:\Zalktis\kodi.vdb6"

    ''' <summary>
    ''' Shared culture for parsing and formatting. Under lv-LV a decimal such as 1234.5 is shown as
    ''' "1234,5", so text produced with this culture should be parsed with it too.
    ''' </summary>
    Friend Culture As New CultureInfo("lv-LV")
    Friend HronoJauns As Boolean 'parāda neapmaksātos rēķinus
    ''' <summary>
    ''' Created without a connection string. Some caller has to assign ConnectionString before Open,
    ''' because OleDbConnection refuses to open with an empty one. Every user of the module shares
    ''' this single instance.
    ''' </summary>
    Friend DBcnn As New OleDbConnection
    Friend Tekstu_Sagatves_Daudzums As Integer = 30
    ''' <summary>
    ''' Default window size in pixels, width 930 by height 600. These are plain fields, so any code
    ''' can change them for the whole program.
    ''' </summary>
    Friend logaPlatums As Integer = 930
    Friend LogaAugstums As Integer = 600
    Friend ID_StarpFormu_Pārnese As Integer
    ''' <summary>
    ''' Members start at 1, so a ZalktisDBType field that was never assigned holds 0, which matches
    ''' no member. Sistēmdati.DBrežīms stays in that state until it is set.
    ''' </summary>
    Public Enum ZalktisDBType
        ''' <summary>
        ''' Access DB
        ''' </summary>
        AccessDB = 1
        ''' <summary>
        ''' VistaDB
        ''' </summary>
        VistaDB = 2
        ''' <summary>
        ''' Azure DB - paredzēts, bet nekas vēl nav izdarīts
        ''' </summary>
        AzureDB = 3
    End Enum

    ''' <summary>
    ''' Datins is a value type. Assignments like Sistēmdati.LietID = 5 change the global in place,
    ''' but copying Sistēmdati into a local variable gives an independent copy, and edits to that
    ''' copy never reach the global.
    ''' </summary>
    Friend Structure Datins
        Friend DBrežīms As ZalktisDBType 'rādā kādu DB mēs izmantojam
        Friend DBFails As String
        Friend DBFirma As String
        Friend DBVistaDBcnn As String ' VistaDBConnection

        Friend BilancesValuta As String  'Bilances valuta
        Friend BilancesValutaKods As String ' Bilances valuta kods
        Friend LietID As Integer
        Friend LietName As String
        Friend UserSessionID As Integer

        Friend DemoID As Integer
        Friend Starpdats As Integer
    End Structure


    ''' <summary>
    ''' New Datins leaves every number at 0 and every string at Nothing. Main writes DemoID = 1 here
    ''' before Application.Run, so forms can read it from their first event onward.
    ''' </summary>
    Friend Sistēmdati As New Datins

    ''' <summary>
    ''' The kinds of build Sistēmdati.DemoID names (Main sets 1 for the demo build).
    ''' </summary>
    Public Enum ProgrammTips
        Demo = 1
        Apmācību = 2
    End Enum

    ''' <summary>
    ''' Ieņēmums is 0, so an IenIzdevTips variable that was never assigned reads as Ieņēmums rather
    ''' than Nezināms.
    ''' </summary>
    Public Enum IenIzdevTips
        Ieņēmums = 0
        Izdevums = 1
        Nezināms = 2
    End Enum

    'Klientu datu bāzes Tipi
    'lauka datu tips = dbByte
    Public Enum KlientsTipi
        VisiKlienti = -1 'Koda versijā nepieciešama tikai kļūdu atgriešanai
        VisibezDarbiniekiem = -2 'Koda versijā nepieciešama tikai kļūdu atgriešanai
        ''' <summary>
        ''' JuridiskaPersona is 0, the default for any unassigned KlientsTipi. The numbering skips 2
        ''' and 3, so Darbinieks is 4.
        ''' </summary>
        JuridiskaPersona = 0
        FiziskaPersona = 1
        Darbinieks = 4
    End Enum

    Public Enum Loma
        ''' <summary>
        ''' Nenoskaidrots is -1, not 0, so an unassigned Loma defaults to Slēgts (0) rather than to
        ''' the undetermined value.
        ''' </summary>
        Nenoskaidrots = -1
        Slēgts = 0
        Administrators = 1
        Lietotājs = 2
    End Enum
    'Lai pārvietotu datus starp formām/modulēm, varētu būt ērti norādīt kā paramētru


    Friend Structure PersonalInfo
        Friend PersonalID As Integer
        Friend Name As String
        Friend Vards As String
        Friend Adresscity As String
        Friend Adressstreet As String
        Friend Pastaindekss As String
        Friend BankName As String
        Friend Bankcode As String
        Friend konts1 As String 'Konts Str(Info.Konts1)
        Friend PaseID As String
        Friend NmrNr As String
        Friend PvnNr As String
        Friend tips As Decimal 'Juridiskas vai fiziskas personas tips
        Friend Tips1 As Decimal
        Friend AccessID As String
        Friend P As String
        Friend Piezimes As String
        Friend Numurators As Decimal
        Friend PTips As Decimal
        Friend ValstsID As Integer
    End Structure

    ''' <summary>
    ''' One purchase price and four sale prices, all Decimal, for one price-list row, in the
    ''' currency named by ValutaKods.
    ''' </summary>
    Friend Structure PrecesCenas
        Friend PreceCenaID As Integer
        Friend PreceSarakstsID As Integer
        Friend ValutaKods As String
        Friend Cena_iep As Decimal ' Cena=CSng(Modul.TR_T.Iepirkuma_Cena)
        Friend Cena_pard As Decimal 'CenaPardoš=CSng(Modul.TR_T.Cena_12)
        Friend Cena_1 As Decimal 'CenaPardoš1=CSng(Modul.TR_T.Cena_3)
        Friend Cena_2 As Decimal 'CenaPardoš2=CSng(Modul.TR_T.Cena_4)
        Friend Cena_3 As Decimal 'CenaPardoš3=CSng(Modul.TR_T.Cena_5)
    End Structure

    ''' <summary>
    ''' A class, so instances are shared by reference: a form that receives one and edits it changes
    ''' the caller's object as well. Unassigned Date fields hold the Date default, midnight on 1
    ''' January of year 1.
    ''' </summary>
    Friend Class TabulaKlientaNotikums
        Friend AvotsName As String
        Friend KlientaNotikumsID As Integer
        Friend KlientsID As Integer
        Friend KlientaNotikumaDatums As Date
        Friend KlientaNotikumaKods As String
        Friend KlientaNotikumaTeksts As String
        Friend KlientaNotikumaDatumsBeigas As Date
        Friend KlientaNotikumaSumma As Decimal
        Friend KlientaNotikumaDokuments As String
        Friend KlientaNotikumaDokumentsNr As String
        Friend KlientaNotikumaValstsKods As String
        Friend KlientaNotikumaProfKods As String
    End Class
    ''' <summary>
    ''' Salary row whose monetary and rate fields are Decimal and start at 0. The three Boolean
    ''' flags start False, and RezidentaStatuss starts at 0.
    ''' </summary>
    Friend Class TabulaAlga
        Friend AvotsName As String
        Friend AlgaID As Integer
        Friend AlgassarakstsID As Integer
        Friend KlientsID As Integer
        Friend Faktdiena As Decimal
        Friend Plandiena As Decimal
        Friend Faktalgasdiena As Decimal
        Friend Planalgasdiena As Decimal
        Friend Faktstunda As Decimal
        Friend Faktalgasstunda As Decimal
        Friend Planalgasstunda As Decimal
        Friend Piemaksa As Decimal
        Friend Piemaksanakts As Decimal
        Friend Piemaksavirsst As Decimal
        Friend Atvalin As Decimal
        Friend Slimiba As Decimal
        Friend Neapliekmin As Decimal
        Friend Neapliekinval As Decimal
        Friend neapliekapg As Decimal
        Friend Socnemlikme As Decimal
        Friend Socdevlikme As Decimal
        Friend Socnem As Decimal
        Friend Socdev As Decimal
        Friend Iin As Decimal
        Friend Atvilkumi As Decimal
        Friend Avanss As Decimal
        Friend Neapliekien As Decimal
        Friend Iinlikme As Decimal
        Friend Neapliekpolrep As Decimal
        Friend Neaplieknacpretkd As Decimal
        Friend Attaisnotieizdev As Decimal
        Friend Iempensijuf As Decimal
        Friend Neapliekiempensijuf As Decimal
        Friend Citiienakumi As Decimal
        Friend IriesniegatAlgasGramatina As Boolean
        Friend IriesniegtsIesniegumsAtbrNo20 As Boolean
        Friend AutomātisksAlguNodAprēķins As Boolean
        Friend RezidentaStatuss As Integer
    End Class

    'Importēšanas/eksportēšanas klene kuru izmantos darītās un plānotās klases

    Friend Class Zalktis_Document_Export_Import_Class
        Friend HronoID As Integer
        Friend HronoKontets As Integer
        Friend HronoTips As Integer
        Friend HronoDatums As Date
        Friend HronoDocName As String
        Friend HronoDocNr As String
        Friend ValutasKods As String
        Friend Pamatojums As String
        Friend DateTerm As Date
        Friend Fadr As String
        Friend Kadr As String
        Friend GadaID As Integer
        Friend Rezerve1 As String
        Friend Rezerve2 As String
        Friend Rezerve3 As String
        Friend SagDatums As Date

        ''' <summary>
        ''' Integer project reference. V2 replaces it with the string ProjektsKods, so moving data
        ''' between the two classes needs a conversion for this field.
        ''' </summary>
        Friend ProjektsID As Integer 'Projektu kategorijas ID

        Friend PersonalName As String
        Friend PersonalVards As String
        Friend PersonalNmrNr As String
        Friend PersonalPvnNr As String
        Friend PersonalAdressCity As String
        Friend PersonalAdressStreet As String
        Friend PersonalPastaIndekss As String
        Friend PersonalValstsID As Integer
        Friend PersonalTips As Integer
        Friend PersonalKonts1 As String

        Friend KontejumsCount As Integer
        ''' <summary>
        ''' Dictionaries are created per instance, not shared, so filling one document object leaves
        ''' other objects unaffected.
        ''' </summary>
        Friend DKonts As New Dictionary(Of Integer, String)
        Friend DNosaukums As New Dictionary(Of Integer, String)
        Friend DTips As New Dictionary(Of Integer, Integer)
        Friend DDaudzums As New Dictionary(Of Integer, Decimal)
        Friend DValuta As New Dictionary(Of Integer, String) 'pēc šīs valūtas tiek veikts svars
        Friend KKonts As New Dictionary(Of Integer, String)
        Friend KNosaukums As New Dictionary(Of Integer, String)
        Friend KTips As New Dictionary(Of Integer, Integer)
        Friend KDaudzums As New Dictionary(Of Integer, Decimal)
        Friend KValuta As New Dictionary(Of Integer, String) 'Darījuma valūta
        Friend PreceID As New Dictionary(Of Integer, String)
        Friend SummaBIL As New Dictionary(Of Integer, Decimal)
        Friend Summa As New Dictionary(Of Integer, Decimal)
        Friend Text As New Dictionary(Of Integer, String)

        Friend Tips As New Dictionary(Of Integer, Integer)

        Friend Rezerve1a As New Dictionary(Of Integer, String)
        Friend Rezerve2a As New Dictionary(Of Integer, String)
        Friend Rezerve3a As New Dictionary(Of Integer, String)
        Friend Cena As New Dictionary(Of Integer, Decimal)
        Friend PVN As New Dictionary(Of Integer, String)
        Friend Partija As New Dictionary(Of Integer, String)
        Friend AkcizeMarka As New Dictionary(Of Integer, String)

        Friend PZrekviziti As Boolean
        Friend TransportsPersonalID As Integer
        Friend Automarka As String
        Friend Soferis As String
        Friend Darijumaapraksts As String
        Friend DRN As String
        Friend Iepakojums As String
        Friend ProjektsIDPZR As Integer
        Friend AgentsID As Integer
    End Class

    ''' <summary>
    ''' Same header and line fields as Zalktis_Document_Export_Import_Class, in the same order,
    ''' except that project identification is the string ProjektsKods instead of the Integer
    ''' ProjektsID. ProjektsIDPZR stays Integer.
    ''' </summary>
    Friend Class Zalktis_Document_Export_Import_Class_V2
        '19.08.09 ielejam laukus,lai veiksmīgāki būtu pārvietojamie gramatojumi + klientu tipus, kā arī atļaušana iekļaut atsevišķa svara daudzumu 
        'vai ievest atsevišķa pakalpojuma daudzumu
        Friend HronoID As Integer
        Friend HronoKontets As Integer
        Friend HronoTips As Integer
        Friend HronoDatums As Date
        Friend HronoDocName As String
        Friend HronoDocNr As String
        Friend ValutasKods As String
        Friend Pamatojums As String
        Friend DateTerm As Date
        Friend Fadr As String
        Friend Kadr As String
        Friend GadaID As Integer
        Friend Rezerve1 As String
        Friend Rezerve2 As String
        Friend Rezerve3 As String
        Friend SagDatums As Date
        Friend ProjektsKods As String

        Friend PersonalName As String
        Friend PersonalVards As String
        Friend PersonalNmrNr As String
        Friend PersonalPvnNr As String
        Friend PersonalAdressCity As String
        Friend PersonalAdressStreet As String
        Friend PersonalPastaIndekss As String
        Friend PersonalValstsID As Integer
        Friend PersonalTips As Integer
        Friend PersonalKonts1 As String

        Friend KontejumsCount As Integer 'Rāda visu pozīciju skaitu
        Friend DKonts As New Dictionary(Of Integer, String)
        Friend DNosaukums As New Dictionary(Of Integer, String)
        Friend DTips As New Dictionary(Of Integer, Integer)
        Friend DDaudzums As New Dictionary(Of Integer, Decimal)
        Friend DValuta As New Dictionary(Of Integer, String) 'pēc šīs valūtas tiek veikts svars
        Friend KKonts As New Dictionary(Of Integer, String)
        Friend KNosaukums As New Dictionary(Of Integer, String)
        Friend KTips As New Dictionary(Of Integer, Integer)
        Friend KDaudzums As New Dictionary(Of Integer, Decimal)
        Friend KValuta As New Dictionary(Of Integer, String) 'Darījuma valūta
        Friend PreceID As New Dictionary(Of Integer, String)
        Friend SummaBIL As New Dictionary(Of Integer, Decimal)
        Friend Summa As New Dictionary(Of Integer, Decimal)
        Friend Text As New Dictionary(Of Integer, String) 'Ērtībai all pievienot precei raksturīgo informāciju
        Friend Tips As New Dictionary(Of Integer, Integer) 'rādā darījuma raksturu, piemēram 1-Pie klienta atstātie kuponi

        Friend Rezerve1a As New Dictionary(Of Integer, String) 'Rāda datu ievades veidu (vai arī iepirkto preces veidu, ja darījums ir iepirkums vai montāža)
        Friend Rezerve2a As New Dictionary(Of Integer, String) 'Rāda piegādes veidu. ja nav definēts piegādes veids, tad darījuma posteņa summu saskaita iepakojuma summu
        Friend Rezerve3a As New Dictionary(Of Integer, String)
        Friend Cena As New Dictionary(Of Integer, Decimal)
        Friend PVN As New Dictionary(Of Integer, String) 'Nesatuksumu gadījumā vērtību vajadzētu meklēt no PZTFv2
        Friend Partija As New Dictionary(Of Integer, String)
        Friend AkcizeMarka As New Dictionary(Of Integer, String)

        Friend PZrekviziti As Boolean
        Friend TransportsPersonalID As Integer
        Friend Automarka As String
        Friend Soferis As String
        Friend Darijumaapraksts As String
        Friend DRN As String
        Friend Iepakojums As String
        Friend ProjektsIDPZR As Integer
        Friend AgentsID As Integer
    End Class

    ''' <summary>
    ''' Posting record. h-prefixed fields describe the header, hk-prefixed dictionaries hold
    ''' per-line values, and pz-prefixed fields hold transport details. IztīrītTukšu empties only
    ''' the dictionaries, so header and pz fields keep their values between uses unless a caller
    ''' resets them.
    ''' </summary>
    Friend Class GramatojumaKlase
        Friend Avots As String
        Friend hHronoID As Integer
        Friend hKontets As Integer
        Friend hDatums As Date
        Friend hSagDatums As Date
        Friend hDatumsTerm As Date
        Friend hTips As Integer
        Friend hDocName As String
        Friend hDocNr As String
        Friend hValutasKods As String
        Friend hPersonalID As Integer
        Friend hPamatojums As String
        Friend hRezerve1 As String
        Friend hRezerve2 As String
        Friend hRezerve3 As String
        Friend hFadr As String
        Friend hKadr As String
        Friend Links As String

        Friend hkHronoKontID As New Dictionary(Of Integer, Integer)
        Friend hkDKonts As New Dictionary(Of Integer, String)
        Friend hkDDaudzums As New Dictionary(Of Integer, Decimal)
        Friend hkKKonts As New Dictionary(Of Integer, String)

        Friend hkPreceID As New Dictionary(Of Integer, String)
        Friend hkSummaLVL As New Dictionary(Of Integer, Decimal)
        Friend hkSumma As New Dictionary(Of Integer, Decimal)
        Friend hkText As New Dictionary(Of Integer, String)
        ''' <summary>
        ''' hkTips holds Decimal values, while the export classes use Integer for Tips. Copying
        ''' between them under Option Strict needs explicit conversion.
        ''' </summary>
        Friend hkTips As New Dictionary(Of Integer, Decimal)
        Friend hkRezerve1 As New Dictionary(Of Integer, String)
        Friend hkRezerve2 As New Dictionary(Of Integer, String)
        Friend hkRezerve3 As New Dictionary(Of Integer, String)
        ''' <summary>
        ''' hkCena stores Double, whereas the export classes keep Cena as Decimal. Converting
        ''' Decimal to Double can lose precision for amounts with many digits.
        ''' </summary>
        Friend hkCena As New Dictionary(Of Integer, Double)
        Friend hkPVN As New Dictionary(Of Integer, String)
        Friend hkPartija As New Dictionary(Of Integer, String)
        Friend hkAkcizeMarka As New Dictionary(Of Integer, String) 'Pievienota kravu apstrādes vajadzībām

        Friend pzTransportsPersonalID As Integer
        Friend pzAutomarka As String
        Friend pzSoferis As String
        Friend pzDarijumaApraksts As String
        Friend pzDRN As String
        Friend pzIepakojums As String
        ''' <summary>
        ''' String here, while ProjektsIDPZR in the export classes is Integer, so moving the value
        ''' across needs parsing or ToString.
        ''' </summary>
        Friend pzProjektsID As String 'Tas krātuves kods pēc kura tiek noteikta fiziskā atrašanās vieta
        Friend pzAgentsID As Integer

        ''' <summary>
        ''' Clears all 16 hk dictionaries so the object can be refilled for another posting. Scalar
        ''' fields such as hHronoID, Avots, Links and the pz fields are left as they were.
        ''' </summary>
        Friend Function IztīrītTukšu() As Boolean 'Pielietojot šo iztīra klases saturu - visas kolekcijas jāiztīra

            hkHronoKontID.Clear()
            hkDKonts.Clear()
            hkDDaudzums.Clear()
            hkKKonts.Clear()

            hkPreceID.Clear()
            hkSummaLVL.Clear()
            hkSumma.Clear()
            hkText.Clear()
            hkTips.Clear()
            hkRezerve1.Clear()
            hkRezerve2.Clear()
            hkRezerve3.Clear()
            hkCena.Clear()
            hkPVN.Clear()
            hkPartija.Clear()
            hkAkcizeMarka.Clear()
            ' rezultats is never assigned, so the function returns Boolean's default, False,
            ' whatever the clearing did.
            Dim rezultats As Boolean
            Return rezultats
        End Function
    End Class
    Friend Class ProjektsKlase
        Friend Kods As String
        Friend Nosaukums As String
        Friend Piezimes As String
    End Class

    ''' <summary>
    ''' One timesheet row for the person in PersonalID. D1 through D31 are 31 separately named
    ''' String fields rather than an array, so code addresses each slot by name. Unassigned slots
    ''' stay Nothing.
    ''' </summary>
    Friend Class DarbaTabeleKlase
        Friend Avots As String
        Friend DarbaTabeleID As Integer
        Friend DarbaTabelessarakstsID As Integer
        Friend Numurs As Decimal
        Friend PersonalID As Integer
        Friend D1 As String
        Friend D2 As String
        Friend D3 As String
        Friend D4 As String
        Friend D5 As String
        Friend D6 As String
        Friend D7 As String
        Friend D8 As String
        Friend D9 As String
        Friend D10 As String
        Friend D11 As String
        Friend D12 As String
        Friend D13 As String
        Friend D14 As String
        Friend D15 As String
        Friend D16 As String
        Friend D17 As String
        Friend D18 As String
        Friend D19 As String
        Friend D20 As String
        Friend D21 As String
        Friend D22 As String
        Friend D23 As String
        Friend D24 As String
        Friend D25 As String
        Friend D26 As String
        Friend D27 As String
        Friend D28 As String
        Friend D29 As String
        Friend D30 As String
        Friend D31 As String
        Friend Tips1 As Decimal
        Friend Tips2 As Decimal
    End Class
    ''' <summary>
    ''' Header for a group of timesheet rows. Its DarbaTabelessarakstsID matches the field of the
    ''' same name on DarbaTabeleKlase, and AprMenesis is stored as a full Date.
    ''' </summary>
    Friend Class DarbaTabelessarakstsKlase
        Friend Avots As String
        Friend DarbaTabelessarakstsID As Integer
        Friend Numurs As String
        Friend Komentari As String
        Friend AprMenesis As Date
        Friend Izversts As Integer
    End Class
End Module
