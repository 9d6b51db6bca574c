/*
 * Holds one EPastsZurnals record as seven values, all set together by the single constructor. The
 * properties read and write private backing fields with no checks, so null strings or default
 * dates pass through unchanged.
 */
using System;
using System.Data.SqlClient;

namespace Zalktis_C.Models.Zalktis
{
    public class EPastsZurnals
    {
        private int _EPastsZurnalsID;
        private DateTime _Datums;
        private int _PersonalID;
        private string _EPastsAdrese;
        private string _Dokuments;
        private int _HronoID;
        private DateTime _TimeStamp;

        public int EPastsZurnalsID { get => _EPastsZurnalsID; set => _EPastsZurnalsID = value; }
        public DateTime Datums { get => _Datums; set => _Datums = value; }
        public int PersonalID { get => _PersonalID; set => _PersonalID = value; }
        public string EPastsAdrese { get => _EPastsAdrese; set => _EPastsAdrese = value; }
        public string Dokuments { get => _Dokuments; set => _Dokuments = value; }
        public int HronoID { get => _HronoID; set => _HronoID = value; }
        public DateTime TimeStamp { get => _TimeStamp; set => _TimeStamp = value; }

        /// <summary>
        /// Declaring this constructor removes the implicit parameterless one, so every instance
        /// must be created with all seven values; each value is assigned through its property in
        /// parameter order.
        /// </summary>
        public EPastsZurnals(int EPastsZurnalsID_, DateTime Datums_, int PersonalID_, string EPastsAdrese_, string Dokuments_, int HronoID_, DateTime TimeStamp_)
        {
            EPastsZurnalsID = EPastsZurnalsID_;
            Datums = Datums_;
            PersonalID = PersonalID_;
            EPastsAdrese = EPastsAdrese_;
            Dokuments = Dokuments_;
            HronoID = HronoID_;
            TimeStamp = TimeStamp_;
        }
    }//EPastsZurnals
}
