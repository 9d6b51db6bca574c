/*
 * Data holder for one AC record. The constructor takes every value in a fixed positional order and
 * stores each one through its property. The properties read and write private fields with no
 * checks. Distances and fuel amounts are decimal, so fractional values keep their exact digits.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class AC
    {
        private int _acId;
        private DateTime _sDatums;
        private DateTime _bDatums;
        private string _numurs;
        private int _personalId;
        private string _auto;
        private string _autoNr;
        private decimal _sakumskm;
        private string _degviela;
        private decimal _sDegviela;
        private decimal _bDegviela;
        private decimal _sanDegviela;
        private decimal _izlDegviela;
        private string _piezimes;

        //Konstruktors
        public AC(
            int ACID_,
            DateTime SDatums_,
            DateTime BDatums_,
            string Numurs_,
            int PersonalID_,
            string Auto_,
            string AutoNr_,
            decimal Sakumskm_,
            string Degviela_,
            decimal SDegviela_,
            decimal BDegviela_,
            decimal SanDegviela_,
            decimal IzlDegviela_,
            string Piezimes_)
        {
            // Callers must match the parameter order exactly. The four fuel decimals SDegviela_
            // through IzlDegviela_ share a type, as do Auto_ and AutoNr_, so swapping two of them
            // still compiles and silently stores wrong values.
            ACID = ACID_;
            SDatums = SDatums_;
            BDatums = BDatums_;
            Numurs = Numurs_;
            PersonalID = PersonalID_;
            Auto = Auto_;
            AutoNr = AutoNr_;
            Sakumskm = Sakumskm_;
            Degviela = Degviela_;
            SDegviela = SDegviela_;
            BDegviela = BDegviela_;
            SanDegviela = SanDegviela_;
            IzlDegviela = IzlDegviela_;
            Piezimes = Piezimes_;
        }



        public int ACID { get => _acId; set => _acId = value; }
        public DateTime SDatums { get => _sDatums; set => _sDatums = value; }
        /// <summary>
        /// Nothing here checks that BDatums falls on or after SDatums.
        /// </summary>
        public DateTime BDatums { get => _bDatums; set => _bDatums = value; }
        public string Numurs { get => _numurs; set => _numurs = value; }
        public int PersonalID { get => _personalId; set => _personalId = value; }
        public string Auto { get => _auto; set => _auto = value; }
        public string AutoNr { get => _autoNr; set => _autoNr = value; }
        /// <summary>
        /// Any decimal is accepted, including negative values.
        /// </summary>
        public decimal Sakumskm { get => _sakumskm; set => _sakumskm = value; }
        public string Degviela { get => _degviela; set => _degviela = value; }
        public decimal SDegviela { get => _sDegviela; set => _sDegviela = value; }
        public decimal BDegviela { get => _bDegviela; set => _bDegviela = value; }
        public decimal SanDegviela { get => _sanDegviela; set => _sanDegviela = value; }
        /// <summary>
        /// The fuel amounts are independent fields; no total or balance is derived from them here.
        /// </summary>
        public decimal IzlDegviela { get => _izlDegviela; set => _izlDegviela = value; }
        public string Piezimes { get => _piezimes; set => _piezimes = value; }
    }
}
