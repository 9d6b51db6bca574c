/*
 * Stores four values as a plain data object. Its ParskID is an int like the one in Parskats, but
 * no code here ties a Parskchild to any Parskats.
 */
namespace Zalktis_C.Models.Zalktis {
    public class Parskchild {
        private int _ParskatchildID;
        private int _ParskID;
        private string _Parskkonts;
        private string _Skaitisana;

        public int ParskatchildID { get => _ParskatchildID; set => _ParskatchildID = value; }
        public int ParskID { get => _ParskID; set => _ParskID = value; }
        public string Parskkonts { get => _Parskkonts; set => _Parskkonts = value; }
        public string Skaitisana { get => _Skaitisana; set => _Skaitisana = value; }
        
        /// <summary>
        /// Copies the four parameters as given, with no checks on the ids or the strings.
        /// </summary>
        public Parskchild( int ParskatchildID_,
                           int ParskID_, 
                           string Parskkonts_, 
                           string Skaitisana_) {
            ParskatchildID = ParskatchildID_;
            ParskID = ParskID_;
            Parskkonts = Parskkonts_;
            Skaitisana = Skaitisana_;
        }
    }
}
