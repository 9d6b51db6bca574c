/*
 * Mutable record holding an ID, a PersonalID and two DateTime values.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class AlgaGramatina
    {
        public int AlgaGramatinaID { get; set; }
        public int PersonalID { get; set; }
        public DateTime DatumsNo { get; set; }
        public DateTime DatumsLidz { get; set; }


        /// <summary>
        /// This is the only constructor, so all four values are required; they are stored as given,
        /// with no check on their order.
        /// </summary>
        public AlgaGramatina(int AlgaGramatinaID_, int PersonalID_, DateTime DatumsNo_, DateTime DatumsLidz_)
        {
            AlgaGramatinaID = AlgaGramatinaID_;
            PersonalID = PersonalID_;
            DatumsNo = DatumsNo_;
            DatumsLidz = DatumsLidz_;
        }
    }
}
