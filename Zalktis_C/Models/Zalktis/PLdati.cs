/*
 * Stores one dated row with two decimal sums, a decimal code and a note. It is a plain data object
 * whose properties read and write their backing fields with no checks. PLsarakstsID is an int with
 * the same name as the one in PLakts, but nothing here links the two.
 */
using System;

namespace Zalktis_C.Models.Zalktis {
    public class PLdati {
        private int _PLdatiID;
        private int _PLsarakstsID;
        private DateTime _PLdatidatums;
        /// <summary>
        /// PLsumplus and PLsumminus are held separately and never netted here. Being decimal, sums
        /// like 0.1 + 0.2 come out exactly 0.3, which double would not give.
        /// </summary>
        private decimal _PLsumplus;
        private decimal _PLsumminus;
        private decimal _PLdatikods;
        private string _PLpiezime;

        public int PLdatiID { get => _PLdatiID; set => _PLdatiID = value; }
        public int PLsarakstsID { get => _PLsarakstsID; set => _PLsarakstsID = value; }
        public DateTime PLdatidatums { get => _PLdatidatums; set => _PLdatidatums = value; }
        public decimal PLsumplus { get => _PLsumplus; set => _PLsumplus = value; }
        public decimal PLsumminus { get => _PLsumminus; set => _PLsumminus = value; }
        public decimal PLdatikods { get => _PLdatikods; set => _PLdatikods = value; }
        public string PLpiezime { get => _PLpiezime; set => _PLpiezime = value; }

        /// <summary>
        /// Every value is required and copied as given, so a caller can store a zero or negative
        /// sum or a null note.
        /// </summary>
        public PLdati( int PLdatiID_,
                          int PLsarakstsID_,
                          DateTime PLdatidatums_,
                          decimal PLsumplus_,
                          decimal PLsumminus_,
                          decimal PLdatikods_,
                          string PLpiezime_) {
            PLdatiID = PLdatiID_;
            PLsarakstsID = PLsarakstsID_;
            PLdatidatums = PLdatidatums_;
            PLsumplus = PLsumplus_;
            PLsumminus = PLsumminus_;
            PLdatikods = PLdatikods_;
            PLpiezime = PLpiezime_;
        }
    }
}
