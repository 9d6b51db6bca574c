/*
 * Stores five values (two ints, two strings and an int code) as a plain data object. Each property
 * reads and writes its own backing field, and the constructor fills all five in order.
 */
namespace Zalktis_C.Models.Zalktis {
    public class Parskats {
        private int _ParskID;
        private int _Parskveids;
        private string _Parskrinda1;
        private string _Parskrinda2;
        private int _Parskatkods;

        public int ParskID { get => _ParskID; set => _ParskID = value; }
        public int Parskveids { get => _Parskveids; set => _Parskveids = value; }
        public string Parskrinda1 { get => _Parskrinda1; set => _Parskrinda1 = value; }
        public string Parskrinda2 { get => _Parskrinda2; set => _Parskrinda2 = value; }
        public int Parskatkods { get => _Parskatkods; set => _Parskatkods = value; }

        /// <summary>
        /// This is the only constructor, so all five values must be supplied. Both strings may be
        /// null because nothing checks them.
        /// </summary>
        public Parskats( int ParskID_, 
                         int Parskveids_,
                         string Parskrinda1_, 
                         string Parskrinda2_,
                         int Parskatkods_ ) {
            ParskID = ParskID_;
            Parskveids = Parskveids_;
            Parskrinda1 = Parskrinda1_;
            Parskrinda2 = Parskrinda2_;
            Parskatkods = Parskatkods_;
        }
    }
}
