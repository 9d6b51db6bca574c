/*
 * Mutable record holding its own ID, a PersonalID, two DateTime values and an int StatussID.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class AlgaVSAOIStatuss
    {
        public int AlgaVSAOIStatussID { get; set; }
        public int PersonalID { get; set; }
        public DateTime DatumsNo { get; set; }
        public DateTime DatumsLidz { get; set; }
        /// <summary>
        /// A bare int that this class neither resolves nor validates.
        /// </summary>
        public int StatussID { get; set; }


        /// <summary>
        /// This is the only constructor, so every instance needs all five values, stored without
        /// checks.
        /// </summary>
        public AlgaVSAOIStatuss(int AlgaVSAOIStatussID_, int PersonalID_, DateTime DatumsNo_, DateTime DatumsLidz_, int StatussID_)
        {
            AlgaVSAOIStatussID = AlgaVSAOIStatussID_;
            PersonalID = PersonalID_;
            DatumsNo = DatumsNo_;
            DatumsLidz = DatumsLidz_;
            StatussID = StatussID_;
        }
    }
}
