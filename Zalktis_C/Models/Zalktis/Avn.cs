/*
 * Mutable record holding an ID, two DateTime values, a string Numurs, a PersonalID and a string
 * Konts.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class Avn
    {
        public int AvnID { get; set; }
        public DateTime SDatums { get; set; }
        public DateTime BDatums { get; set; }
        public string Numurs { get; set; }
        public int PersonalID { get; set; }
        public string Konts { get; set; }


        /// <summary>
        /// This is the only constructor, taking AvnID, SDatums, BDatums, Numurs, PersonalID and
        /// Konts in that order; swapping the two dates still compiles.
        /// </summary>
        public Avn(int AvnID_, DateTime SDatums_, DateTime BDatums_, string Numurs_, int PersonalID_, string Konts_)
        {
            AvnID = AvnID_;
            SDatums = SDatums_;
            BDatums = BDatums_;
            Numurs = Numurs_;
            PersonalID = PersonalID_;
            Konts = Konts_;
        }
    }
}
