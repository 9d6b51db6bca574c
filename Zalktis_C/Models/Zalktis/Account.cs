/*
 * Data holder for one Account row. The constructor assigns its eleven arguments to properties in
 * declaration order, and the properties wrap private fields with no validation.
 */
namespace Zalktis_C.Models.Zalktis
{
    public class Account
    {
        private int _accountId;
        private string _konts;
        private string _nosaukums;
        private string _valuta;
        private short _sinan;
        private int _tips;
        private string _rezerve1;
        private string _rezerve2;
        private int _kontsSlegums;
        private int _kontsTips;
        private int _aktivs;

        /// <summary>
        /// The six parameters after Sinan_ mix int and string. Swapping same-typed ones such as
        /// KontsSlegums_ and KontsTips_ compiles and stores wrong values.
        /// </summary>
        public Account(int AccountID_, string Konts_, string Nosaukums_, string Valuta_, short Sinan_, int Tips_, string Rezerve1_, string Rezerve2_, int KontsSlegums_, int KontsTips_, int Aktivs_)
        {
            AccountID = AccountID_;
            Konts = Konts_;
            Nosaukums = Nosaukums_;
            Valuta = Valuta_;
            Sinan = Sinan_;
            Tips = Tips_;
            Rezerve1 = Rezerve1_;
            Rezerve2 = Rezerve2_;
            KontsSlegums = KontsSlegums_;
            KontsTips = KontsTips_;
            Aktivs = Aktivs_;
        }


        public int AccountID { get => _accountId; set => _accountId = value; }
        public string Konts { get => _konts; set => _konts = value; }
        public string Nosaukums { get => _nosaukums; set => _nosaukums = value; }
        public string Valuta { get => _valuta; set => _valuta = value; }
        /// <summary>
        /// A short, so an int argument needs a cast, and values outside -32768..32767 cannot be
        /// stored.
        /// </summary>
        public short Sinan { get => _sinan; set => _sinan = value; }
        public int Tips { get => _tips; set => _tips = value; }
        public string Rezerve1 { get => _rezerve1; set => _rezerve1 = value; }
        public string Rezerve2 { get => _rezerve2; set => _rezerve2 = value; }
        public int KontsSlegums { get => _kontsSlegums; set => _kontsSlegums = value; }
        public int KontsTips { get => _kontsTips; set => _kontsTips = value; }
        /// <summary>
        /// An int rather than a bool; nothing here limits it to 0 or 1.
        /// </summary>
        public int Aktivs { get => _aktivs; set => _aktivs = value; }
    }
}
