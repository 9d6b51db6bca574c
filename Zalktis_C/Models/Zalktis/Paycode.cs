/*
 * Stores six values as a plain data object, each with a pass-through property, and fills them all
 * in the constructor.
 */
namespace Zalktis_C.Models.Zalktis {
    public class Paycode {
        private int _PaycodeID;
        private string _Paycode;
        private string _Nosaukums;
        private short _Katalanal;
        private string _Rezerve1;
        private string _Rezerve2;

        public int PaycodeID { get => _PaycodeID; set => _PaycodeID = value; }
        /// <summary>
        /// The property is named Paycode1 because C# does not allow a member to have the same name
        /// as its enclosing class, Paycode.
        /// </summary>
        public string Paycode1 { get => _Paycode; set => _Paycode = value; }
        public string Nosaukums { get => _Nosaukums; set => _Nosaukums = value; }
        /// <summary>
        /// Katalanal is a short, so it only holds values from -32768 to 32767, and an int argument
        /// needs an explicit cast.
        /// </summary>
        public short Katalanal { get => _Katalanal; set => _Katalanal = value; }
        public string Rezerve1 { get => _Rezerve1; set => _Rezerve1 = value; }
        public string Rezerve2 { get => _Rezerve2; set => _Rezerve2 = value; }

        /// <summary>
        /// The constructor parameter is still named Paycode_, and it maps onto the property
        /// Paycode1.
        /// </summary>
        public Paycode( int PaycodeID_,
                        string Paycode_,
                        string Nosaukums_,
                        short Katalanal_,
                        string Rezerve1_,
                        string Rezerve2_) {
            PaycodeID = PaycodeID_;
            Paycode1 = Paycode_;
            Nosaukums = Nosaukums_;
            Katalanal = Katalanal_;
            Rezerve1 = Rezerve1_;
            Rezerve2 = Rezerve2_;
        }
    }
}
