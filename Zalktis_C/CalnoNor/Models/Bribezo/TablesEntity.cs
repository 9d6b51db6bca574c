/*
 * Holds in memory the rows of several tables as plain objects that do no work of their own. Each
 * class pairs private fields with public get/set properties. Every class except PZrekviziti has a
 * constructor that takes each value in field order. No member validates, converts or computes
 * anything, so what a constructor or setter receives is what the getter returns. Classes never
 * hold each other as objects; some carry ID properties named like another class's key, such as
 * PLgrupaID or PreceID, and nothing here checks that such values match.
 */
using System;

namespace CalnoNor.Models.Bribezo
{
    /// <summary>
    /// One row of three values. The int key, code and name are accepted as given, so zero, negative
    /// IDs and null or empty strings are all stored unchanged.
    /// </summary>
    public class PLgrupa
    {
        private int plgrupaID;
        private string plgrupakods, plgrupanosaukums;
        public int PLgrupaID { get { return plgrupaID; } set { plgrupaID = value; } }

        public string PLgrupakods { get { return plgrupakods; } set { plgrupakods = value; } }

        public string PLgrupanosaukums { get { return plgrupanosaukums; } set { plgrupanosaukums = value; } }

        /// <summary>
        /// Parameter names end in an underscore so they differ from the property names. Each
        /// assignment goes through the property setter rather than the field, so all values enter
        /// the object by the same path as later updates.
        /// </summary>
        public PLgrupa(int PLgrupaID_, string PLgrupakods_,
                        string PLgrupanosaukums_)
        {
            PLgrupaID = PLgrupaID_;
            PLgrupakods = PLgrupakods_;
            PLgrupanosaukums = PLgrupanosaukums_;
        }
    }

    /// <summary>
    /// One row of eleven values. Its PLgrupaID is an int with the same name and type as PLgrupa's
    /// key, which is how a caller can match the two.
    /// </summary>
    public class PLsaraksts
    {
        private int plsarakstsID, plgrupaID;
        private string plinvnr, plkartnr, plnosaukums;
        /// <summary>
        /// A non-nullable DateTime, so the constructor cannot be given "no date"; a caller with a
        /// missing date must pick some value itself, such as DateTime.MinValue.
        /// </summary>
        private DateTime plsakdatums;
        private string plsakdokuments;
        /// <summary>
        /// Two amounts held as decimal, which keeps base-10 values exact; for example 0.1m + 0.2m
        /// equals 0.3m, where double would not.
        /// </summary>
        private decimal plfinnoliet, plnodnoliet;
        /// <summary>
        /// Two more int IDs; like every int field here, they are 0 only if a caller passes 0.
        /// </summary>
        private int plstrukturvienibaID, plpersonalID;
        public int PLsarakstsID { get { return plsarakstsID; } set { plsarakstsID = value; } }

        public int PLgrupaID { get { return plgrupaID; } set { plgrupaID = value; } }

        public string PLinvnr { get { return plinvnr; } set { plinvnr = value; } }

        public string PLkartnr { get { return plkartnr; } set { plkartnr = value; } }

        public string PLnosaukums { get { return plnosaukums; } set { plnosaukums = value; } }

        public System.DateTime PLsakdatums { get { return plsakdatums; } set { plsakdatums = value; } }

        public string PLsakdokuments { get { return plsakdokuments; } set { plsakdokuments = value; } }

        public decimal PLfinnoliet { get { return plfinnoliet; } set { plfinnoliet = value; } }

        public decimal PLnodnoliet { get { return plnodnoliet; } set { plnodnoliet = value; } }

        public int PLstrukturvienibaID { get { return plstrukturvienibaID; } set { plstrukturvienibaID = value; } }

        public int PLpersonalID {  get { return plpersonalID; } set { plpersonalID = value; } }

        /// <summary>
        /// The arguments are positional and several share a type (two strings in a row, two
        /// decimals, two trailing ints). Passing PLfinnoliet_ and PLnodnoliet_ in swapped order
        /// still compiles and silently stores each value in the other property.
        /// </summary>
        public PLsaraksts(int PLsarakstsID_, int PLgrupaID_, string PLinvnr_, string PLkartnr_, string PLnosaukums_, DateTime PLsakdatums_,
                          string PLsakdokuments_, decimal PLfinnoliet_, decimal PLnodnoliet_, int PLstrukturvienibaID_, int PLpersonalID_)
        {
            PLsarakstsID = PLsarakstsID_;
            PLgrupaID = PLgrupaID_;
            PLinvnr = PLinvnr_;
            PLkartnr = PLkartnr_;
            PLnosaukums = PLnosaukums_;
            PLsakdatums = PLsakdatums_;
            PLsakdokuments = PLsakdokuments_;
            PLfinnoliet = PLfinnoliet_;
            PLnodnoliet = PLnodnoliet_;
            PLstrukturvienibaID = PLstrukturvienibaID_;
            PLpersonalID = PLpersonalID_;
        }
    }
    /// <summary>
    /// Carries two identifiers: an int ID and a string PreceID. The PreceID properties in Rcp and
    /// RcpSaraksts are strings, so they match this string PreceID and not the int ID.
    /// </summary>
    public class Prece {
        private int id;
        private string preceID, nosaukums, paklautiba;
        private int pakPreGru;
        private string mervieniba, sertifikats, svitrkods;
        /// <summary>
        /// Non-nullable DateTime, set on every construction; there is no built-in value meaning
        /// "none".
        /// </summary>
        private DateTime derigums;
        /// <summary>
        /// Svars is held as a string, so any arithmetic on it needs the caller to parse it first,
        /// and the text may be null or not numeric.
        /// </summary>
        private string rezerve1, rezerve2, svars, materials;
        private int partijaPazime;
        /// <summary>
        /// A decimal stored without any lower bound, so zero or negative values are kept as given.
        /// </summary>
        private decimal minDaudzums;
        public int ID { get { return id; } set { id = value; } }

        public string PreceID { get { return preceID; } set { preceID = value; } }

        public string Nosaukums { get { return nosaukums; } set { nosaukums = value; } }

        public string Paklautiba { get { return paklautiba; } set { paklautiba = value; } }

        public int PakPreGru { get { return pakPreGru; } set { pakPreGru = value; } }

        public string Mervieniba { get { return mervieniba; } set { mervieniba = value; } }

        public string Sertifikats { get { return sertifikats; } set { sertifikats = value; } }

        public string Svitrkods { get { return svitrkods; } set { svitrkods = value; } }

        public DateTime Derigums { get { return derigums; } set { derigums = value; } }

        public string Rezerve1 { get { return rezerve1; } set { rezerve1 = value; } }

        public string Rezerve2 { get { return rezerve2; } set { rezerve2 = value; } }

        public string Svars { get { return svars; } set { svars = value; } }

        public string Materials { get { return materials; } set { materials = value; } }

        public int PartijaPazime { get { return partijaPazime; } set { partijaPazime = value; } }

        public decimal MinDaudzums { get { return minDaudzums; } set { minDaudzums = value; } }

        /// <summary>
        /// Fifteen positional parameters, eight of them strings. Moving Sertifikats_ and
        /// Svitrkods_, or any two neighbouring strings, compiles without error and mixes up the
        /// stored values.
        /// </summary>
        public Prece(int ID_, string PreceID_, string Nosaukums_, string Paklautiba_, int PakPreGru_, string Mervieniba_, string Sertifikats_, string Svitrkods_,
                     DateTime Derigums_, string Rezerve1_, string Rezerve2_, string Svars_, string Materials_, int PartijaPazime_, decimal MinDaudzums_)
        {
            ID = ID_;
            PreceID = PreceID_;
            Nosaukums = Nosaukums_;
            Paklautiba = Paklautiba_;
            PakPreGru = PakPreGru_;
            Mervieniba = Mervieniba_;
            Sertifikats = Sertifikats_;
            Svitrkods = Svitrkods_;
            Derigums = Derigums_;
            Rezerve1 = Rezerve1_;
            Rezerve2 = Rezerve2_;
            Svars = Svars_;
            Materials = Materials_;
            PartijaPazime = PartijaPazime_;
            MinDaudzums = MinDaudzums_;
        }

    }

    /// <summary>
    /// One price row: two int IDs, a currency code string and five decimal amounts.
    /// </summary>
    public class PreceCena
    {
        private int preceCenaID, preceSarakstsID;
        private string valutaKods;
        private decimal cenaIep, cenaPard, cena1, cena2;
        public int PreceCenaID { get { return preceCenaID; } set { preceCenaID = value; } }

        public int PreceSarakstsID { get { return preceSarakstsID; } set { preceSarakstsID = value; } }

        public string ValutaKods { get { return valutaKods; } set { valutaKods = value; } }

        public decimal Cena_iep { get { return cenaIep; } set { cenaIep = value; } }

        public decimal Cena_pard { get { return cenaPard; } set { cenaPard = value; } }

        public decimal Cena_1 { get { return cena1; } set { cena1 = value; } }

        public decimal Cena_2 { get { return cena2; } set { cena2 = value; } }

        /// <summary>
        /// Unlike its neighbours, this is an auto-property whose backing field the compiler
        /// creates; it reads and writes exactly like the explicit ones.
        /// </summary>
        public decimal Cena_3 { get; set; }

        /// <summary>
        /// Sets all eight values. The five decimal arguments sit side by side, so their order must
        /// match Cena_iep, Cena_pard, Cena_1, Cena_2 and Cena_3 exactly.
        /// </summary>
        public PreceCena(int PreceCenaID_, int PreceSarakstsID_, string ValutaKods_, decimal Cena_iep_, decimal Cena_pard_, decimal Cena_1_, decimal Cena_2_, decimal Cena_3_)
        {
            PreceCenaID = PreceCenaID_;
            PreceSarakstsID = PreceSarakstsID_;
            ValutaKods = ValutaKods_;
            Cena_iep = Cena_iep_;
            Cena_pard = Cena_pard_;
            Cena_1 = Cena_1_;
            Cena_2 = Cena_2_;
            Cena_3 = Cena_3_;
        }
    }

    /// <summary>
    /// One row of four values: an int key and three strings, each stored as given.
    /// </summary>
    public class Projekts
    {
        private int projektsID;
        private string kods, nosaukums, piezimes;
        public int ProjektsID { get { return projektsID; } set { projektsID = value; } }

        public string Kods { get { return kods; } set { kods = value; } }

        public string Nosaukums { get { return nosaukums; } set { nosaukums = value; } }

        public string Piezimes { get { return piezimes; } set { piezimes = value; } }

        public Projekts(int ProjektsID_, string Kods_, string Nosaukums_, string Piezimes_)
        {
            ProjektsID = ProjektsID_;
            Kods = Kods_;
            Nosaukums = Nosaukums_;
            Piezimes = Piezimes_;
        }
    }

    /// <summary>
    /// The only class here with just a parameterless constructor. A new object starts with every
    /// int at 0 and every string null, and a caller fills it through the setters, for example with
    /// an object initializer.
    /// </summary>
    public class PZrekviziti
    {
        private int pzrekvizitiID, hronoID, transportspersonalID;
        /// <summary>
        /// ProjektsID is a string here, while Projekts.ProjektsID is an int. Moving a value between
        /// the two needs an explicit conversion such as ToString() or int.Parse, and int.Parse
        /// throws on null or non-numeric text.
        /// </summary>
        private string automarka, soferis, darijumaapraksts, drn, iepakojums, projektsID;
        /// <summary>
        /// Two ints that stay 0 unless a setter is called, since the constructor assigns nothing.
        /// </summary>
        private int agentsID, bankaRekvizitiVariants;
        public int PZrekvizitiID { get { return pzrekvizitiID; } set { pzrekvizitiID = value; } }

        public int HronoID { get { return hronoID; } set { hronoID = value; } }

        public int TransportspersonalID { get { return transportspersonalID; } set { transportspersonalID = value; } }

        public string Automarka { get { return automarka; } set { automarka = value; } }

        public string Soferis { get { return soferis; } set { soferis = value; } }

        public string Darijumaapraksts { get { return darijumaapraksts; } set { darijumaapraksts = value; } }

        public string DRN { get { return drn; } set { drn = value; } }

        public string Iepakojums { get { return iepakojums; } set { iepakojums = value; } }

        public string ProjektsID { get { return projektsID; } set { projektsID = value; } }

        public int AgentsID { get { return agentsID; } set { agentsID = value; } }

        public int BankaRekvizitiVariants { get { return bankaRekvizitiVariants; } set { bankaRekvizitiVariants = value; } }

        /// <summary>
        /// Intentionally empty, so the field defaults above are the whole starting state.
        /// </summary>
        public PZrekviziti()
        {
        }
    }

    /// <summary>
    /// One row of four values: two int IDs, a string PreceID and a decimal quantity.
    /// </summary>
    public class Rcp
    {
        private int rcpID, rcpSarakstsID;
        private string preceID;
        private decimal daudzums;
        public int RcpID { get { return rcpID; } set { rcpID = value; } }

        public int RcpSarakstsID { get { return rcpSarakstsID; } set { rcpSarakstsID = value; } }

        public string PreceID { get { return preceID; } set { preceID = value; } }

        public decimal Daudzums { get { return daudzums; } set { daudzums = value; } }

        /// <summary>
        /// Stores the quantity as passed, including zero or negative amounts.
        /// </summary>
        public Rcp(int RcpID_, int RcpSarakstsID_, string PreceID_, decimal Daudzums_)
        {
            RcpID = RcpID_;
            RcpSarakstsID = RcpSarakstsID_;
            PreceID = PreceID_;
            Daudzums = Daudzums_;
        }
    }

    /// <summary>
    /// One row of eight values: an int key, three strings, a date, a string PreceID and two
    /// decimals.
    /// </summary>
    public class RcpSaraksts
    {
        private int rcpSarakstsID;
        private string rcpNr, rcpNosaukums, rcpPiezimes;
        private DateTime rcpDatums;
        private string preceID;
        /// <summary>
        /// Two decimals next to each other in the constructor, so their argument order decides
        /// which property gets which amount.
        /// </summary>
        private decimal rcpDaudzums, rcpPapildizmaksas;
        public int RcpSarakstsID { get { return rcpSarakstsID; } set { rcpSarakstsID = value; } }

        public string RcpNr { get { return rcpNr; } set { rcpNr = value; } }

        public string RcpNosaukums { get { return rcpNosaukums; } set { rcpNosaukums = value; } }

        public string RcpPiezimes { get { return rcpPiezimes; } set { rcpPiezimes = value; } }

        public DateTime RcpDatums { get { return rcpDatums; } set { rcpDatums = value; } }

        public string PreceID { get { return preceID; } set { preceID = value; } }

        public decimal RcpDaudzums { get { return rcpDaudzums; } set { rcpDaudzums = value; } }

        public decimal RcpPapildizmaksas { get { return rcpPapildizmaksas; } set { rcpPapildizmaksas = value; } }

        /// <summary>
        /// RcpDatums_ is a required DateTime, and PreceID_ sits between the date and the decimals.
        /// </summary>
        public RcpSaraksts(int RcpSarakstsID_, string RcpNr_, string RcpNosaukums_, string RcpPiezimes_, DateTime RcpDatums_,
                            string PreceID_, decimal RcpDaudzums_, decimal RcpPapildizmaksas_)
        {
            RcpSarakstsID = RcpSarakstsID_;
            RcpNr = RcpNr_;
            RcpNosaukums = RcpNosaukums_;
            RcpPiezimes = RcpPiezimes_;
            RcpDatums = RcpDatums_;
            PreceID = PreceID_;
            RcpDaudzums = RcpDaudzums_;
            RcpPapildizmaksas = RcpPapildizmaksas_;
        }
    }

    /// <summary>
    /// One row holding two int Hrono IDs, a string account value and a decimal sum. HronoIDD and
    /// HronoIDK share a type, so swapping their arguments compiles without error.
    /// </summary>
    public class Sasaite
    {
        private int sasaiteID, hronoIDD, hronoIDK;
        private string konts;
        private decimal sasummaLVL;
        public int SasaiteID { get { return sasaiteID; } set { sasaiteID = value; } }

        public int HronoIDD { get { return hronoIDD; } set { hronoIDD = value; } }

        public int HronoIDK { get { return hronoIDK; } set { hronoIDK = value; } }

        public string Konts { get { return konts; } set { konts = value; } }

        /// <summary>
        /// Held as decimal, so the sum keeps exact base-10 digits.
        /// </summary>
        public decimal SasummaLVL { get { return sasummaLVL; } set { sasummaLVL = value; } }

        public Sasaite(int SasaiteID_, int HronoIDD_, int HronoIDK_, string Konts_, decimal SasummaLVL_)
        {
            SasaiteID = SasaiteID_;
            HronoIDD = HronoIDD_;
            HronoIDK = HronoIDK_;
            Konts = Konts_;
            SasummaLVL = SasummaLVL_;
        }
    }

    /// <summary>
    /// One row of four values: an int key, a date and two strings, stored without checks.
    /// </summary>
    public class Sistemzurnals
    {
        private int sistemzurnalsID;
        private DateTime sistemdatums;
        private string lietotajs, piezimes;
        public int SistemzurnalsID { get { return sistemzurnalsID; } set { sistemzurnalsID = value; } }

        public DateTime Sistemdatums { get { return sistemdatums; } set { sistemdatums = value; } }

        public string Lietotajs { get { return lietotajs; } set { lietotajs = value; } }

        public string Piezimes { get { return piezimes; } set { piezimes = value; } }

        public Sistemzurnals(int SistemzurnalsID_, DateTime Sistemdatums_, string Lietotajs_, string Piezimes_)
        {
            SistemzurnalsID = SistemzurnalsID_;
            Sistemdatums = Sistemdatums_;
            Lietotajs = Lietotajs_;
            Piezimes = Piezimes_;
        }
    }

    /// <summary>
    /// One row of seven values. UserID and ChangeByUserID are both ints and sit apart in the
    /// constructor, so a caller must keep to the parameter order to keep them distinct.
    /// </summary>
    public class UserEventList
    {
        private int userEventListID, userID;
        private DateTime laiks;
        /// <summary>
        /// A plain int with no enum or range check, so any integer code is stored.
        /// </summary>
        private int eventCode;
        private string description, machine;
        private int changeByUserID;
        public int UserEventListID { get { return userEventListID; } set { userEventListID = value; } }

        public int UserID { get { return userID; } set { userID = value; } }

        public DateTime Laiks { get { return laiks; } set { laiks = value; } }

        public int EventCode { get { return eventCode; } set { eventCode = value; } }

        public string Description { get { return description; } set { description = value; } }

        public string Machine { get { return machine; } set { machine = value; } }

        public int ChangeByUserID { get { return changeByUserID; } set { changeByUserID = value; } }

        /// <summary>
        /// Laiks_ is a required DateTime. Description_ and Machine_ are neighbouring strings, so
        /// their order matters in the same way as for the two user IDs.
        /// </summary>
        public UserEventList(int UserEventListID_, int UserID_, DateTime Laiks_, int EventCode_, string Description_, string Machine_, int ChangeByUserID_)
        {
            UserEventListID = UserEventListID_;
            UserID = UserID_;
            Laiks = Laiks_;
            EventCode = EventCode_;
            Description = Description_;
            Machine = Machine_;
            ChangeByUserID = ChangeByUserID_;
        }
    }
}
