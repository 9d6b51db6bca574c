/*
 * Stores one link between two int ids, PayHronoID and InvoiceHronoID, with a decimal sum, an int
 * flag, a timestamp and a user id. It is a plain data object: each property passes straight
 * through to its field, and the constructor sets all seven.
 */
using System;

namespace Zalktis_C.Models.Zalktis {
    public class Piesaiste {
        private int _PiesaisteID;
        /// <summary>
        /// Neither id is checked, so zero, negative values or the same value in both are stored as
        /// given.
        /// </summary>
        private int _PayHronoID;
        private int _InvoiceHronoID;
        /// <summary>
        /// PiesaisteSumma is a decimal with no limit, so a zero or negative amount is accepted.
        /// </summary>
        private decimal _PiesaisteSumma;
        private int _RaditIzdruka;
        private DateTime _Laiks;
        private int _LietotajsID;

        public int PiesaisteID { get => _PiesaisteID; set => _PiesaisteID = value; }
        public int PayHronoID { get => _PayHronoID; set => _PayHronoID = value; }
        public int InvoiceHronoID { get => _InvoiceHronoID; set => _InvoiceHronoID = value; }
        public decimal PiesaisteSumma { get => _PiesaisteSumma; set => _PiesaisteSumma = value; }
        public int RaditIzdruka { get => _RaditIzdruka; set => _RaditIzdruka = value; }
        /// <summary>
        /// Laiks is a DateTime, a value type, so it always holds a value and is never null.
        /// </summary>
        public DateTime Laiks { get => _Laiks; set => _Laiks = value; }
        public int LietotajsID { get => _LietotajsID; set => _LietotajsID = value; }

        public Piesaiste( int PiesaisteID_,
                          int PayHronoID_,
                          int InvoiceHronoID_,
                          decimal PiesaisteSumma_,
                          int RaditIzdruka_,
                          DateTime Laiks_,
                          int LietotajsID_) {
            PiesaisteID = PiesaisteID_;
            PayHronoID = PayHronoID_;
            InvoiceHronoID = InvoiceHronoID_;
            PiesaisteSumma = PiesaisteSumma_;
            RaditIzdruka = RaditIzdruka_;
            Laiks = Laiks_;
            LietotajsID = LietotajsID_;
        }
    }
}
