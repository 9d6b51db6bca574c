/*
 * Mutable record for one PersonalID with two DateTime values, an int Tips, two decimal amounts and
 * the strings Numurs and Piezimes.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class AlgaRSSaraksts
    {
        public int AlgaRSSarakstsID { get; set; }
        public string Numurs { get; set; }
        public int PersonalID { get; set; }
        public DateTime DatumsNo { get; set; }
        public DateTime DatumsLidz { get; set; }
        /// <summary>
        /// Any int is accepted, since this class enforces no set of allowed values.
        /// </summary>
        public int Tips { get; set; }
        public decimal NEapliekmin { get; set; }
        public decimal NEapliekApgad { get; set; }
        public string Piezimes { get; set; }


        /// <summary>
        /// The nine-argument constructor copies each value into the property of the same name;
        /// Numurs and Piezimes may be null, because nothing checks them.
        /// </summary>
        public AlgaRSSaraksts(int AlgaRSSarakstsID_, string Numurs_, int PersonalID_, DateTime DatumsNo_, DateTime DatumsLidz_, int Tips_, decimal NEapliekmin_, decimal NEapliekApgad_, string Piezimes_)
        {
            AlgaRSSarakstsID = AlgaRSSarakstsID_;
            Numurs = Numurs_;
            PersonalID = PersonalID_;
            DatumsNo = DatumsNo_;
            DatumsLidz = DatumsLidz_;
            Tips = Tips_;
            NEapliekmin = NEapliekmin_;
            NEapliekApgad = NEapliekApgad_;
            Piezimes = Piezimes_;
        }
    }
}
