/*
 * Stores one entry tied to a PersonalID, with two dates, a text, a decimal sum and several string
 * codes and document fields. It is a plain data object: each property passes straight through to
 * its field, and the constructor sets all eleven. No rule links the values to each other or checks
 * them against a Personal instance.
 */
using System;

namespace Zalktis_C.Models.Zalktis {
    public class PersNotik {
        private int _PersNotikID;
        private int _PersonalID;
        /// <summary>
        /// SDatums and BDatums are stored independently, so nothing stops BDatums from being
        /// earlier than SDatums.
        /// </summary>
        private DateTime _SDatums;
        private DateTime _BDatums;
        private string _Teksts;
        /// <summary>
        /// The sum is a decimal that is stored as given, so negative values and zero are accepted.
        /// </summary>
        private decimal _PersNotikSumma;
        private string _PersNotikDokuments;
        private string _PersNotikKods;
        private string _ValstsKods;
        private string _ProfKods;
        private string _PersNotikDokumentsNr;

        public int PersNotikID { get => _PersNotikID; set => _PersNotikID = value; }
        public int PersonalID { get => _PersonalID; set => _PersonalID = value; }
        public DateTime SDatums { get => _SDatums; set => _SDatums = value; }
        public DateTime BDatums { get => _BDatums; set => _BDatums = value; }
        public string Teksts { get => _Teksts; set => _Teksts = value; }
        public decimal PersNotikSumma { get => _PersNotikSumma; set => _PersNotikSumma = value; }
        public string PersNotikDokuments { get => _PersNotikDokuments; set => _PersNotikDokuments = value; }
        public string PersNotikKods { get => _PersNotikKods; set => _PersNotikKods = value; }
        /// <summary>
        /// ValstsKods is a string here, while Personal keeps an int ValstsID, so the two cannot be
        /// compared directly without a conversion.
        /// </summary>
        public string ValstsKods { get => _ValstsKods; set => _ValstsKods = value; }
        public string ProfKods { get => _ProfKods; set => _ProfKods = value; }
        public string PersNotikDokumentsNr { get => _PersNotikDokumentsNr; set => _PersNotikDokumentsNr = value; }

        /// <summary>
        /// Eleven positional parameters, several of them adjacent strings, so swapping two of them
        /// still compiles and quietly stores the values in the wrong properties.
        /// </summary>
        public PersNotik( int PersNotikID_,
                          int PersonalID_,
                          DateTime SDatums_,
                          DateTime BDatums_,
                          string Teksts_,
                          decimal PersNotikSumma_,
                          string PersNotikDokuments_,
                          string PersNotikKods_,
                          string ValstsKods_,
                          string ProfKods_,
                          string PersNotikDokumentsNr_) {
            PersNotikID = PersNotikID_;
            PersonalID = PersonalID_;
            SDatums = SDatums_;
            BDatums = BDatums_;
            Teksts = Teksts_;
            PersNotikSumma = PersNotikSumma_;
            PersNotikDokuments = PersNotikDokuments_;
            PersNotikKods = PersNotikKods_;
            ValstsKods = ValstsKods_;
            ProfKods = ProfKods_;
            PersNotikDokumentsNr = PersNotikDokumentsNr_;
        }
    }
}
