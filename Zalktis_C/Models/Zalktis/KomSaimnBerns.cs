/*
 * Holds one KomSaimnBerns record of six values, set by the only constructor, with read-write
 * properties over private fields and no validation.
 */
using System;
using System.Data.SqlClient;

namespace Zalktis_C.Models.Zalktis
{
    public class KomSaimnBerns
    {
        private int _KomSaimnBernsID;
        /// <summary>
        /// KSBKomSaimnID is an int of the same type as KomSaimn.KomSaimnID, but nothing in either
        /// class links the two or checks that they match.
        /// </summary>
        private int _KSBKomSaimnID;
        private DateTime _KSBDatums;
        private decimal _KSBDaudzumsNo;
        private decimal _KSBDaudzumsLidz;
        private decimal _KSBCena;

        public int KomSaimnBernsID { get => _KomSaimnBernsID; set => _KomSaimnBernsID = value; }
        public int KSBKomSaimnID { get => _KSBKomSaimnID; set => _KSBKomSaimnID = value; }
        public DateTime KSBDatums { get => _KSBDatums; set => _KSBDatums = value; }
        public decimal KSBDaudzumsNo { get => _KSBDaudzumsNo; set => _KSBDaudzumsNo = value; }
        public decimal KSBDaudzumsLidz { get => _KSBDaudzumsLidz; set => _KSBDaudzumsLidz = value; }
        public decimal KSBCena { get => _KSBCena; set => _KSBCena = value; }

        /// <summary>
        /// With this constructor declared there is no parameterless one. A KSBDaudzumsNo_ of 5 and
        /// a KSBDaudzumsLidz_ of 2 are stored as given.
        /// </summary>
        public KomSaimnBerns(int KomSaimnBernsID_, int KSBKomSaimnID_, DateTime KSBDatums_, decimal KSBDaudzumsNo_, decimal KSBDaudzumsLidz_, decimal KSBCena_)
        {
            KomSaimnBernsID = KomSaimnBernsID_;
            KSBKomSaimnID = KSBKomSaimnID_;
            KSBDatums = KSBDatums_;
            KSBDaudzumsNo = KSBDaudzumsNo_;
            KSBDaudzumsLidz = KSBDaudzumsLidz_;
            KSBCena = KSBCena_;
        }
    }
}
