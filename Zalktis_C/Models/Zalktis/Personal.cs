/*
 * Holds one record of twenty-seven values: strings for names, addresses, bank and contact details,
 * plus several numeric fields typed as short, int and decimal. It is a plain data object, with
 * each property reading and writing its backing field and the constructor setting all of them in
 * order. Nothing is validated, derived or shared between instances.
 */
namespace Zalktis_C.Models.Zalktis {
    public class Personal {
        private int _PersonalID;
        private string _Name;
        private string _Adresscity;
        private string _Adressstreet;
        private string _Bankname;
        private string _Bankcode;
        private string _Konts1;
        private string _Konts2;
        private string _PaseID;
        private string _NmrNr;
        private string _PvnNr;
        /// <summary>
        /// Tips and Tips1 are shorts, so an int argument needs a cast. In an unchecked context,
        /// (short)40000 wraps to -25536 rather than failing.
        /// </summary>
        private short _Tips;
        private short _Tips1;
        private string _AccessID;
        private string _P;
        private string _Piezimes;
        private int _Numurators;
        /// <summary>
        /// PTips is a decimal, unlike the short Tips fields, so it can keep fractional values.
        /// </summary>
        private decimal _PTips;
        private string _Vards;
        private string _Pastaindekss;
        private int _ValstsID;
        private string _Telefons;
        private string _Fakss;
        /// <summary>
        /// Aktivs is an int rather than a bool, so any integer is stored and no rule here limits it
        /// to two states.
        /// </summary>
        private int _Aktivs;
        private string _IlnNr;
        /// <summary>
        /// Autor_atl_sanemejs and RaditPKrekinos are also ints that are stored unchanged, with no
        /// range check.
        /// </summary>
        private int _Autor_atl_sanemejs;
        private int _RaditPKrekinos;

        /// <summary>
        /// The properties add no null or format checks, so account, registration and contact
        /// strings keep whatever text they are given.
        /// </summary>
        public int PersonalID { get => _PersonalID; set => _PersonalID = value; }
        public string Name { get => _Name; set => _Name = value; }
        public string Adresscity { get => _Adresscity; set => _Adresscity = value; }
        public string Adressstreet { get => _Adressstreet; set => _Adressstreet = value; }
        public string Bankname { get => _Bankname; set => _Bankname = value; }
        public string Bankcode { get => _Bankcode; set => _Bankcode = value; }
        public string Konts1 { get => _Konts1; set => _Konts1 = value; }
        public string Konts2 { get => _Konts2; set => _Konts2 = value; }
        public string PaseID { get => _PaseID; set => _PaseID = value; }
        public string NmrNr { get => _NmrNr; set => _NmrNr = value; }
        public string PvnNr { get => _PvnNr; set => _PvnNr = value; }
        public short Tips { get => _Tips; set => _Tips = value; }
        public short Tips1 { get => _Tips1; set => _Tips1 = value; }
        public string AccessID { get => _AccessID; set => _AccessID = value; }
        public string P { get => _P; set => _P = value; }
        public string Piezimes { get => _Piezimes; set => _Piezimes = value; }
        public int Numurators { get => _Numurators; set => _Numurators = value; }
        public decimal PTips { get => _PTips; set => _PTips = value; }
        public string Vards { get => _Vards; set => _Vards = value; }
        public string Pastaindekss { get => _Pastaindekss; set => _Pastaindekss = value; }
        public int ValstsID { get => _ValstsID; set => _ValstsID = value; }
        public string Telefons { get => _Telefons; set => _Telefons = value; }
        public string Fakss { get => _Fakss; set => _Fakss = value; }
        public int Aktivs { get => _Aktivs; set => _Aktivs = value; }
        public string IlnNr { get => _IlnNr; set => _IlnNr = value; }
        public int Autor_atl_sanemejs { get => _Autor_atl_sanemejs; set => _Autor_atl_sanemejs = value; }
        public int RaditPKrekinos { get => _RaditPKrekinos; set => _RaditPKrekinos = value; }

        /// <summary>
        /// Twenty-seven positional parameters with long runs of strings: swapping two neighbours
        /// still compiles. Named arguments at the call site keep the mapping visible.
        /// </summary>
        public Personal( int PersonalID_,
                          string Name_,
                          string Adresscity_,
                          string Adressstreet_,
                          string Bankname_,
                          string Bankcode_,
                          string Konts1_,
                          string Konts2_,
                          string PaseID_,
                          string NmrNr_,
                          string PvnNr_,
                          short Tips_,
                          short Tips1_,
                          string AccessID_,
                          string P_,
                          string Piezimes_,
                          int Numurators_,
                          decimal PTips_,
                          string Vards_,
                          string Pastaindekss_,
                          int ValstsID_,
                          string Telefons_,
                          string Fakss_,
                          int Aktivs_,
                          string IlnNr_,
                          int Autor_atl_sanemejs_,
                          int RaditPKrekinos_) {
            // Assignment goes through the properties, so any setter logic added later also applies
            // to values passed in here.
            PersonalID = PersonalID_;
            Name = Name_;
            Adresscity = Adresscity_;
            Adressstreet = Adressstreet_;
            Bankname = Bankname_;
            Bankcode = Bankcode_;
            Konts1 = Konts1_;
            Konts2 = Konts2_;
            PaseID = PaseID_;
            NmrNr = NmrNr_;
            PvnNr = PvnNr_;
            Tips = Tips_;
            Tips1 = Tips1_;
            AccessID = AccessID_;
            P = P_;
            Piezimes = Piezimes_;
            Numurators = Numurators_;
            PTips = PTips_;
            Vards = Vards_;
            Pastaindekss = Pastaindekss_;
            ValstsID = ValstsID_;
            Telefons = Telefons_;
            Fakss = Fakss_;
            Aktivs = Aktivs_;
            IlnNr = IlnNr_;
            Autor_atl_sanemejs = Autor_atl_sanemejs_;
            RaditPKrekinos = RaditPKrekinos_;
        }
    }
}
