' Holds the assembly's shared run-time state as module fields, along with the data shapes that
' records travel in. The state is a culture, an OleDb connection, window-size and limit settings,
' and a Datins settings value. The shapes are two enums, plus plain classes and structures for
' client events, pay figures, documents, postings, persons, prices, timesheet rows and projects.
' Document and posting classes keep one header in scalar fields and their lines in separate
' Integer-keyed dictionaries. Only GramatojumaKlase has behaviour: IztīrītTukšu empties its line
' dictionaries. The module has no access modifier, so it defaults to Friend, and its Public enums
' are reachable only inside the assembly.
Option Explicit On
Imports System.Net.Http


Module Globals

    Friend Parole As String        'lietotāja parole

#Region "Definējam w√0lL konstantes"
#Region "Definējam pagaidu savienojumu"
    ''' <summary>
    ''' Built once, when the module is first accessed, like every initialized field here. It is one
    ''' shared, writable instance, so changing its number or date formats changes them for every
    ''' caller in the process.
    ''' </summary>
    Friend Culture As New System.Globalization.CultureInfo("lv-LV")
    ''' <summary>
    ''' Starts as False. One flag serves every caller, so code should set it before each use rather
    ''' than rely on a value left by earlier code.
    ''' </summary>
    Friend HronoJauns As Boolean                            ' Pazīme vai pievienojam jaunu ierakstu datu bāzē vai labojam esošu 
    ''' <summary>
    ''' Created with no connection string and not opened. ConnectionString must be set before Open.
    ''' Because one instance is shared, opening or closing it affects every caller at once.
    ''' </summary>
    Friend DBcnn As New OleDb.OleDbConnection        ' complink
#End Region

    Friend BilancesValuta As String                               'Bilances valutas kods
    Friend BilancesValutaKods As String                           'Bilances valutas kods
    ''' <summary>
    ''' Starts at 30 but is a writable field, not a constant, so other code may change it at run
    ''' time.
    ''' </summary>
    Friend Tekstu_Sagatves_Daudzums As Integer = 30               'Attur maksimālo sagatves daudzumu
    ''' <summary>
    ''' Plain writable defaults rather than constants, paired with LogaAugstums below.
    ''' </summary>
    Friend logaPlatums As Integer = 930
    Friend LogaAugstums As Integer = 600

    ''' <summary>
    ''' Defaults to 0, so a reader cannot tell an unset transfer from a real ID of 0.
    ''' </summary>
    Friend ID_StarpFormu_Pārnese As Integer                         'Pārnese uz otru formu pie Shiftenter

#End Region

#Region "Jauni padarīzumi 2020"
    ''' <summary>
    ''' Datins is a Structure, so this field holds the value itself. Writing Sistēmdati.DBFails
    ''' updates the shared copy, but assigning Sistēmdati to a local variable and changing the local
    ''' leaves the global untouched.
    ''' </summary>
    Friend Sistēmdati As Datins
#End Region

#Region "Class proto.- lievo 2021"
    ''' <summary>
    ''' Its BilancesValuta and BilancesValutaKods are separate from the module fields of the same
    ''' names, and nothing here keeps the two pairs in step.
    ''' </summary>
    Structure Datins
        ''' <summary>
        ''' A new Datins has DBrežīms = 0. That matches no named ZalktisDBType member, because the
        ''' enum starts at 1.
        ''' </summary>
        Friend DBrežīms As Globals.ZalktisDBType
        Friend DBFails As String
        Friend DBVcnn As String
        Friend BilancesValuta As String
        Friend BilancesValutaKods As String
        Friend LietID As Decimal
        Friend LietName As String
    End Structure

    ''' <summary>
    ''' The values are fixed explicitly. An unset variable holds 0, which reads as Ieņēmums, not
    ''' Nezināms, so code that means unknown must assign Nezināms itself.
    ''' </summary>
    Public Enum IenIzdevTips
        Ieņēmums = 0
        Izdevums = 1
        Nezināms = 2
    End Enum

    ''' <summary>
    ''' Numbering starts at 1 and leaves 0 unnamed. Any integer that is compared or stored against
    ''' these members must keep the same numbers.
    ''' </summary>
    Public Enum ZalktisDBType
        AccessDB = 1
        VistaDB = 2
        AzureDB = 3
    End Enum


    ''' <summary>
    ''' No logic. Unset String fields are Nothing and unset Date fields are Date.MinValue, so
    ''' neither marks a real value.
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
    ''' Decimal amounts and rates plus three Boolean flags, with no calculation in the class. Every
    ''' Decimal starts at 0 and every Boolean at False, so any total must be worked out by the
    ''' caller.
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
        Friend Neapliekpolrep As Decimal    'NP
        Friend Neaplieknacpretkd As Decimal 'NeaplieknacpretiekšdienuparakstuuzņēmējadarbībKK
        Friend Attaisnotieizdev As Decimal  'AttaisnotieizdevumiKK
        Friend Iempensijuf As Decimal
        Friend Neapliekiempensijuf As Decimal
        Friend Citiienakumi As Decimal
        Friend IriesniegatAlgasGramatina As Boolean
        Friend IriesniegtsIesniegumsAtbrNo20 As Boolean
        Friend AutomātisksAlguNodAprēķins As Boolean
    End Class

    ''' <summary>
    ''' Header fields describe one document, the Personal fields a person, and the Integer-keyed
    ''' dictionaries its lines, one dictionary per column. Each instance gets its own empty
    ''' dictionaries. Unlike GramatojumaKlase there is no clearing method, so reusing an instance
    ''' means clearing each dictionary by hand.
    ''' </summary>
    Friend Class Zalktis_Document_Export_Import_Class
        Friend HronoID As Integer                      'hDatnesID
        Friend HronoKontets As Integer                 'hKontets
        Friend HronoTips As Integer                    'hTips
        Friend HronoDatums As Date                     '
        Friend HronoDocName As String                  '
        Friend HronoDocNr As String
        Friend ValutasKods As String
        Friend Pamatojums As String
        Friend DateTerm As Date                        'Datums ( bāzes nav paredzētas)
        Friend Fadr As String                          'Klients vai piegādātājs
        Friend Kadr As String                          '
        Friend GadaID As Integer                       'Nenodefinēts tips 1 - budžets 2 - fakts
        Friend Rezerve1 As String
        Friend Rezerve2 As String
        Friend Rezerve3 As String
        Friend SagDatums As Date
        Friend ProjektsID As Integer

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

        ''' <summary>
        ''' A plain counter, not derived from the dictionaries. Whoever fills them must set it,
        ''' because nothing ties it to their Count values.
        ''' </summary>
        Friend KontejumsCount As Integer
        Friend DKonts As New Dictionary(Of Integer, String)
        Friend DNosaukums As New Dictionary(Of Integer, String)
        Friend DTips As New Dictionary(Of Integer, Integer)
        Friend DDaudzums As New Dictionary(Of Integer, Decimal)
        Friend DValuta As New Dictionary(Of Integer, String)
        Friend KKonts As New Dictionary(Of Integer, String)
        Friend KNosaukums As New Dictionary(Of Integer, String)
        Friend KTips As New Dictionary(Of Integer, Integer)
        Friend KDaudzums As New Dictionary(Of Integer, Decimal)
        Friend KValuta As New Dictionary(Of Integer, String)
        ''' <summary>
        ''' The dictionaries are independent, and nothing keeps their keys aligned. Reading a key
        ''' that is missing from one of them throws KeyNotFoundException, so sparse rows need
        ''' TryGetValue or ContainsKey.
        ''' </summary>
        Friend PreceID As New Dictionary(Of Integer, String)
        Friend SummaBIL As New Dictionary(Of Integer, Decimal)
        Friend Summa As New Dictionary(Of Integer, Decimal)
        Friend Text As New Dictionary(Of Integer, String)
        Friend Tips As New Dictionary(Of Integer, Integer)
        Friend Rezerve1a As New Dictionary(Of Integer, String)
        Friend Rezerve2a As New Dictionary(Of Integer, String)
        Friend Rezerve3a As New Dictionary(Of Integer, String)
        ''' <summary>
        ''' Decimal here, but hkCena in GramatojumaKlase is Double. Copying between them needs CDbl
        ''' or CDec, and a Double cannot hold every Decimal exactly.
        ''' </summary>
        Friend Cena As New Dictionary(Of Integer, Decimal)
        Friend PVN As New Dictionary(Of Integer, String)
        Friend Partija As New Dictionary(Of Integer, String)
        Friend AkcizeMarka As New Dictionary(Of Integer, String)

        Friend PZrekviziti As Boolean                   'Pazīme, vai šie ir pavadzīmes rekvizīti
        Friend TransportsPersonalID As Integer          'ID no datu bāzes. ( Transports, kas saistīts ar pavaadzīmi)
        Friend Automarka As String
        Friend Soferis As String
        Friend Darijumaapraksts As String
        Friend DRN As String
        Friend Iepakojums As String
        ''' <summary>
        ''' Integer here, while pzProjektsID in GramatojumaKlase is a String, so moving the value
        ''' across needs a conversion.
        ''' </summary>
        Friend ProjektsIDPZR As Integer
        Friend AgentsID As Integer                      'ID no datu bāzes. ( Aģents, kas saistīts ar pavaadzīmi)
    End Class

    ''' <summary>
    ''' h-prefixed fields hold one header and the hk-prefixed dictionaries hold its lines keyed by
    ''' Integer. The pz-prefixed fields hold extra attributes. Only the hk dictionaries are reset by
    ''' IztīrītTukšu.
    ''' </summary>
    Friend Class GramatojumaKlase
        Friend Avots As String
        Friend hHronoID As Integer                      'hDatnesID
        Friend hKontets As Integer                      'hKontets
        Friend hDatums As Date                          'Datums
        Friend hSagDatums As Date                       'Sagatavošanas datums
        Friend hDatumsTerm As Date                      'Datums ( bāzes nav paredzētas)
        Friend hTips As Integer                         'hTips
        Friend hDocName As String
        Friend hDocNr As String
        Friend hValutasKods As String
        Friend hPersonalID As Integer                  'Personu saraksta ID no datu bāzes.
        Friend hPamatojums As String                  'Klients vai piegādātājs
        Friend hRezerve1 As String                      'Rezerve 1
        Friend hRezerve2 As String                      'Rezerve 2
        Friend hRezerve3 As String                      'Rezerve 3
        Friend hFadr As String                          'Kustības avots (no kā ņem) 
        Friend hKadr As String                          'Kustības vajadzētāj (kur iekļauj) 


        Friend hkHronoKontID As New Dictionary(Of Integer, Integer)         'Kontējuma pozīcijas ID 
        Friend hkDKonts As New Dictionary(Of Integer, String)               'Debeta konts 
        Friend hkDDaudzums As New Dictionary(Of Integer, Decimal)           'Daudzums 
        Friend hkKKonts As New Dictionary(Of Integer, String)               'Kredita konts 
        Friend hkPreceID As New Dictionary(Of Integer, String)              'Preces, pakalpojuma kods 
        Friend hkSummaLVL As New Dictionary(Of Integer, Decimal)
        Friend hkSumma As New Dictionary(Of Integer, Decimal)               'Kontējumaejuma summa 
        Friend hkText As New Dictionary(Of Integer, String)                 'Pozīcijes apraksts 
        ''' <summary>
        ''' Decimal here, but Tips in the export class is Integer, so copying between them needs a
        ''' conversion and may drop fractions.
        ''' </summary>
        Friend hkTips As New Dictionary(Of Integer, Decimal)                'Tips gramatām                       
        Friend hkRezerve1 As New Dictionary(Of Integer, String)             'Rezerve 1     (ja nepieciešams) 
        Friend hkRezerve2 As New Dictionary(Of Integer, String)             'Rezerve 2     (ja nepieciešams) 
        Friend hkRezerve3 As New Dictionary(Of Integer, String)             'Rezerve 3    (ja nepieciešams) 
        Friend hkCena As New Dictionary(Of Integer, Double)
        Friend hkPVN As New Dictionary(Of Integer, String)                  'Tikai ieņēmumu gramatā 
        Friend hkPartija As New Dictionary(Of Integer, String)              'partija (Vai palīgreģistrs?) 
        Friend hkAkcizeMarka As New Dictionary(Of Integer, String)          'Akcīzes marka 

        ''' <summary>
        ''' The IztīrītTukšu method leaves these pz fields untouched, so a reused instance keeps its
        ''' previous values until they are overwritten.
        ''' </summary>
        Friend pzTransportsPersonalID As Integer           'Autmobiļa, kas pārvadāj pavadzīmju preci
        Friend pzAutomarka As String                       'Automobiļa marka un numurs
        Friend pzSoferis As String                         'Automobiļa noformētais šoferis
        Friend pzDarijumaApraksts As String            'Darījuma detalizētais apraksts (Ja nav sniegts iepriekš)
        Friend pzDRN As String                        'Dokumenta numuriņš, starp citu, pilnīgi automātisks ================================= NENODEFINĒTS LAUKS
        Friend pzIepakojums As String                  'Iepakojuma apraksts vai skaits
        Friend pzProjektsID As String                  'Projekta detalizācijas kods (laukā ir nosaukums)
        Friend pzAgentsID As Integer                       'Tālākpārdoškanas aģents

        ''' <summary>
        ''' Empties each of the sixteen hk dictionaries in place, keeping the same instances, so
        ''' references held elsewhere also see them empty. Header h fields and pz fields keep their
        ''' values. It always returns True, so the result gives no success information.
        ''' </summary>
        Friend Function IztīrītTukšu() As Boolean
            hkHronoKontID.Clear()                   'Kontējuma pozīcijas ID 
            hkDKonts.Clear()                        'Debeta konts 
            hkDDaudzums.Clear()                     'Daudzums 
            hkKKonts.Clear()                        'Kredita konts 
            hkPreceID.Clear()                       'Preces, pakalpojuma kods 
            hkSummaLVL.Clear()
            hkSumma.Clear()                         'Kontējumaejuma summa 
            hkText.Clear()                          'Pozīcijes apraksts 
            hkTips.Clear()
            hkRezerve1.Clear()                      'Rezerve 1     (ja nepieciešams) 
            hkRezerve2.Clear()                      'Rezerve 2     (ja nepieciešams) 
            hkRezerve3.Clear()                      'Rezerve 3    (ja nepieciešams)
            hkCena.Clear()
            hkPVN.Clear()                           'Tikai ieņēmumu gramatā 
            hkPartija.Clear()                       'partija (Vai palīgreģistrs?) 
            hkAkcizeMarka.Clear()                   'Akcīzes marka 

            Return True
        End Function
    End Class 'Datu apkopojuma klase

    ''' <summary>
    ''' A Structure, so assignment copies every field, and changing a copy leaves the source
    ''' unchanged. PersonalID is Integer, while tips, Tips1, Numurators and PTips are Decimal.
    ''' </summary>
    Friend Structure PersonalInfo
        Friend PersonalID As Integer        'Personas ID 
        Friend Name As String               'Personas nosaukums
        Friend Vards As String              'Personas vārds
        Friend Adresscity As String         'Adress Pilsēta, rajons
        Friend Adressstreet As String       'Adress iela, mājas un dzīvokļa numuri, vai cits apraksts
        Friend Pastaindekss As String       'Pasta indekss 
        Friend BankName As String
        Friend Bankcode As String
        Friend konts1 As String
        Friend PaseID As String
        Friend NmrNr As String
        Friend PvnNr As String
        Friend tips As Decimal
        Friend Tips1 As Decimal
        Friend AccessID As String
        Friend P As String
        Friend Piezimes As String
        Friend Numurators As Decimal
        Friend PTips As Decimal
    End Structure

    ''' <summary>
    ''' A value-type set of five prices for one PreceSarakstsID and ValutaKods. Every price defaults
    ''' to 0 when unset, so 0 cannot be told apart from missing.
    ''' </summary>
    Friend Structure PrecesCenas
        Friend PreceCenaID As Integer
        Friend PreceSarakstsID As Integer
        Friend ValutaKods As String
        Friend Cena_iep As Decimal
        Friend Cena_pard As Decimal
        Friend Cena_1 As Decimal
        Friend Cena_2 As Decimal
        Friend Cena_3 As Decimal
    End Structure
    ''' <summary>
    ''' Numurs is a String here but a Decimal in DarbaTabeleKlase. An unset AprMenesis is
    ''' DateTime.MinValue and an unset Izversts is 0.
    ''' </summary>
    Friend Class DarbaTabelessarakstsKlase
        Friend Avots As String
        Friend DarbaTabelessarakstsID As Integer
        Friend Numurs As String
        Friend Komentari As String
        Friend AprMenesis As DateTime
        Friend Izversts As Integer
    End Class
    ''' <summary>
    ''' Has a DarbaTabelessarakstsID field of the same name and type as DarbaTabelessarakstsKlase,
    ''' but nothing here checks that the two match.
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
    ''' Three strings. Unset fields are Nothing, not empty strings.
    ''' </summary>
    Friend Class ProjektsKlase
        Friend Kods As String
        Friend Nosaukums As String
        Friend Piezimes As String
    End Class
#End Region

End Module
