/*
 * Data holder for one ACdetala row; the constructor stores six values through plain properties.
 * Its ACID has the same name and type as AC.ACID.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class ACdetala
    {
        private int _acDetalaId;
        private int _acId;
        private DateTime _datums;
        private string _marsruts;
        private string _pamatojums;
        private decimal _km;

        /// <summary>
        /// Marsruts_ and Pamatojums_ are both strings, so swapping them compiles without error.
        /// </summary>
        public ACdetala(int ACdetalaID_, int ACID_, DateTime Datums_, string Marsruts_, string Pamatojums_, decimal Km_)
        {
            ACdetalaID = ACdetalaID_;
            ACID = ACID_;
            Datums = Datums_;
            Marsruts = Marsruts_;
            Pamatojums = Pamatojums_;
            Km = Km_;
        }


        public int ACdetalaID { get => _acDetalaId; set => _acDetalaId = value; }
        public int ACID { get => _acId; set => _acId = value; }
        public DateTime Datums { get => _datums; set => _datums = value; }
        public string Marsruts { get => _marsruts; set => _marsruts = value; }
        public string Pamatojums { get => _pamatojums; set => _pamatojums = value; }
        public decimal Km { get => _km; set => _km = value; }
    }
}
