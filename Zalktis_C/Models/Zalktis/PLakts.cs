/*
 * Holds one record of thirteen values as a plain data object: each private field has a public
 * property that reads and writes it directly, and the constructor fills every property from its
 * matching parameter. Nothing is computed, checked or shared between instances. An object's state
 * is exactly what the caller last passed in or set.
 */
using System;

namespace Zalktis_C.Models.Zalktis {
    public class PLakts {
        private int _PLaktsID;
        private int _PLsarakstsID;
        private int _PLaktsveids;
        private string _PLaktsnr;
        private string _PLaktspiezime1;
        private string _PLaktspiezime2;
        private string _PLaktspiezime3;
        /// <summary>
        /// DateTime is a value type, so this field can never be null, unlike the string fields
        /// around it.
        /// </summary>
        private DateTime _PLaktskomisijasdatums;
        private string _PLaktskomisijasdok;
        private string _PLaktskomisija1;
        private string _PLaktskomisija2;
        private string _PLaktskomisija3;
        private string _PLaktskomisija4;

        /// <summary>
        /// The properties pass values straight through with no checks, so zero, negative numbers,
        /// empty strings and nulls are all stored exactly as given.
        /// </summary>
        public int PLaktsID { get => _PLaktsID; set => _PLaktsID = value; }
        public int PLsarakstsID { get => _PLsarakstsID; set => _PLsarakstsID = value; }
        public int PLaktsveids { get => _PLaktsveids; set => _PLaktsveids = value; }
        public string PLaktsnr { get => _PLaktsnr; set => _PLaktsnr = value; }
        public string PLaktspiezime1 { get => _PLaktspiezime1; set => _PLaktspiezime1 = value; }
        public string PLaktspiezime2 { get => _PLaktspiezime2; set => _PLaktspiezime2 = value; }
        public string PLaktspiezime3 { get => _PLaktspiezime3; set => _PLaktspiezime3 = value; }
        public DateTime PLaktskomisijasdatums { get => _PLaktskomisijasdatums; set => _PLaktskomisijasdatums = value; }
        public string PLaktskomisijasdok { get => _PLaktskomisijasdok; set => _PLaktskomisijasdok = value; }
        public string PLaktskomisija1 { get => _PLaktskomisija1; set => _PLaktskomisija1 = value; }
        public string PLaktskomisija2 { get => _PLaktskomisija2; set => _PLaktskomisija2 = value; }
        public string PLaktskomisija3 { get => _PLaktskomisija3; set => _PLaktskomisija3 = value; }
        public string PLaktskomisija4 { get => _PLaktskomisija4; set => _PLaktskomisija4 = value; }

        /// <summary>
        /// This is the only constructor, so C# generates no parameterless one, and every instance
        /// must be built with all thirteen values in this order.
        /// </summary>
        public PLakts( int PLaktsID_,
                          int PLsarakstsID_,
                          int PLaktsveids_,
                          string PLaktsnr_,
                          string PLaktspiezime1_,
                          string PLaktspiezime2_,
                          string PLaktspiezime3_,
                          DateTime PLaktskomisijasdatums_,
                          string PLaktskomisijasdok_,
                          string PLaktskomisija1_,
                          string PLaktskomisija2_,
                          string PLaktskomisija3_,
                          string PLaktskomisija4_) {
            // Assignment goes through the properties rather than the fields, so any logic later
            // added to a setter also runs during construction.
            PLaktsID = PLaktsID_;
            PLsarakstsID = PLsarakstsID_;
            PLaktsveids = PLaktsveids_;
            PLaktsnr = PLaktsnr_;
            PLaktspiezime1 = PLaktspiezime1_;
            PLaktspiezime2 = PLaktspiezime2_;
            PLaktspiezime3 = PLaktspiezime3_;
            PLaktskomisijasdatums = PLaktskomisijasdatums_;
            PLaktskomisijasdok = PLaktskomisijasdok_;
            PLaktskomisija1 = PLaktskomisija1_;
            PLaktskomisija2 = PLaktskomisija2_;
            PLaktskomisija3 = PLaktskomisija3_;
            PLaktskomisija4 = PLaktskomisija4_;
        }
    }
}
