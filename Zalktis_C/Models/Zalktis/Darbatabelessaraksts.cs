/*
 * Mutable record with a string Numurs, a string Komentari, a DateTime AprMenesis and an int
 * Izversts. Its ID property has the same name and type as Darbatabele.DarbatabelessarakstsID.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class Darbatabelessaraksts
    {
        public int DarbatabelessarakstsID { get; set; }
        public string Numurs { get; set; }
        public string Komentari { get; set; }
        public DateTime AprMenesis { get; set; }
        /// <summary>
        /// Any int is accepted, since no range is enforced here.
        /// </summary>
        public int Izversts { get; set; }


        public Darbatabelessaraksts(int DarbatabelessarakstsID_, string Numurs_, string Komentari_, DateTime AprMenesis_, int Izversts_)
        {
            DarbatabelessarakstsID = DarbatabelessarakstsID_;
            Numurs = Numurs_;
            Komentari = Komentari_;
            AprMenesis = AprMenesis_;
            Izversts = Izversts_;
        }
    }
}
