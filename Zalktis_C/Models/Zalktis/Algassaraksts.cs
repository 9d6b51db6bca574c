/*
 * Mutable record with a string Numurs, an int DDskaits, a string Komentari and the two DateTime
 * values AprMenesis and IzmMenesis.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class Algassaraksts
    {
        public int AlgassarakstsID { get; set; }
        public string Numurs { get; set; }
        public int DDskaits { get; set; }
        public string Komentari { get; set; }
        public DateTime AprMenesis { get; set; }
        public DateTime IzmMenesis { get; set; }


        /// <summary>
        /// All six values are required; each DateTime keeps whatever day and time part it carries,
        /// since nothing normalises it.
        /// </summary>
        public Algassaraksts(int AlgassarakstsID_, string Numurs_, int DDskaits_, string Komentari_, DateTime AprMenesis_, DateTime IzmMenesis_)
        {
            AlgassarakstsID = AlgassarakstsID_;
            Numurs = Numurs_;
            DDskaits = DDskaits_;
            Komentari = Komentari_;
            AprMenesis = AprMenesis_;
            IzmMenesis = IzmMenesis_;
        }
    }
}
