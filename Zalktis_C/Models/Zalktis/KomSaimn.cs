/*
 * Holds one KomSaimn record of thirteen values, all required by the single constructor, which
 * assigns each one through its property. The properties are read-write wrappers over private
 * fields. The pairs KSDatumsNo/KSDatumsLidz and KSDaudzumsNo/KSDaudzumsLidz are stored as given,
 * with no check that the first is not greater than the second.
 */
using System;
using System.Data.SqlClient;


namespace Zalktis_C.Models.Zalktis
{
    public class KomSaimn
    {
        private int _KomSaimnID;
        private int _KSTips;
        private int _KSKods;
        private int _KSPersonalID;
        private DateTime _KSDatumsNo;
        private DateTime _KSDatumsLidz;
        private string _KSNosaukums;
        private string _KSMervieniba;
        private decimal _KSDaudzumsNo;
        private decimal _KSDaudzumsLidz;
        /// <summary>
        /// KSCena is decimal and KSPVNLikme is an int. Combining them yields a decimal because the
        /// int converts implicitly, so 12.50m * 3 gives 37.50m, and no scaling is applied here.
        /// </summary>
        private decimal _KSCena;
        private int _KSPVNLikme;
        private string _KSKonts;

        public int KomSaimnID { get => _KomSaimnID; set => _KomSaimnID = value; }
        public int KSTips { get => _KSTips; set => _KSTips = value; }
        public int KSKods { get => _KSKods; set => _KSKods = value; }
        public int KSPersonalID { get => _KSPersonalID; set => _KSPersonalID = value; }
        public DateTime KSDatumsNo { get => _KSDatumsNo; set => _KSDatumsNo = value; }
        public DateTime KSDatumsLidz { get => _KSDatumsLidz; set => _KSDatumsLidz = value; }
        public string KSNosaukums { get => _KSNosaukums; set => _KSNosaukums = value; }
        public string KSMervieniba { get => _KSMervieniba; set => _KSMervieniba = value; }
        public decimal KSDaudzumsNo { get => _KSDaudzumsNo; set => _KSDaudzumsNo = value; }
        public decimal KSDaudzumsLidz { get => _KSDaudzumsLidz; set => _KSDaudzumsLidz = value; }
        public decimal KSCena { get => _KSCena; set => _KSCena = value; }
        public int KSPVNLikme { get => _KSPVNLikme; set => _KSPVNLikme = value; }
        public string KSKonts { get => _KSKonts; set => _KSKonts = value; }

        /// <summary>
        /// Because this constructor is declared, there is no parameterless one, and callers must
        /// supply all thirteen arguments in this order. The compiler checks only types, so swapping
        /// two ints such as KSTips_ and KSKods_ goes unnoticed.
        /// </summary>
        public KomSaimn(int KomSaimnID_, int KSTips_, int KSKods_, int KSPersonalID_, DateTime KSDatumsNo_, DateTime KSDatumsLidz_, string KSNosaukums_, string KSMervieniba_, decimal KSDaudzumsNo_, decimal KSDaudzumsLidz_, decimal KSCena_, int KSPVNLikme_, string KSKonts_)
        {
            KomSaimnID = KomSaimnID_;
            KSTips = KSTips_;
            KSKods = KSKods_;
            KSPersonalID = KSPersonalID_;
            KSDatumsNo = KSDatumsNo_;
            KSDatumsLidz = KSDatumsLidz_;
            KSNosaukums = KSNosaukums_;
            KSMervieniba = KSMervieniba_;
            KSDaudzumsNo = KSDaudzumsNo_;
            KSDaudzumsLidz = KSDaudzumsLidz_;
            KSCena = KSCena_;
            KSPVNLikme = KSPVNLikme_;
            KSKonts = KSKonts_;
        }
    }
}
