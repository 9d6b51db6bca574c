/*
 * Holds one KvitsIzlietojums record of thirteen values, all passed to the only constructor and
 * assigned through read-write properties over private fields. Nothing is validated or computed.
 * Hash is kept as a plain string and is not derived from the other values here, and any string may
 * be null.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class KvitsIzlietojums
    {
        private int _KvitsIzlietojumsID;
        private string _IesniedzejaVeids;
        private string _KvisuVeids;
        private string _Grupa;
        private DateTime _DatumsReg;
        private DateTime _DatumsIzrakstisanas;
        private string _Serija;
        /// <summary>
        /// NumursNo and NumursLidz are stored as two independent ints. Nothing requires NumursNo
        /// &lt;= NumursLidz, so a pair such as 150 and 101 is kept unchanged.
        /// </summary>
        private int _NumursNo;
        private int _NumursLidz;
        private decimal _Summa;
        private string _VardsUzvards;
        /// <summary>
        /// PersonasKods is a string, so any leading zeros or separators in the value passed in are
        /// kept exactly as given.
        /// </summary>
        private string _PersonasKods;
        private string _Hash;

        public int KvitsIzlietojumsID { get => _KvitsIzlietojumsID; set => _KvitsIzlietojumsID = value; }
        public string IesniedzejaVeids { get => _IesniedzejaVeids; set => _IesniedzejaVeids = value; }
        public string KvisuVeids { get => _KvisuVeids; set => _KvisuVeids = value; }
        public string Grupa { get => _Grupa; set => _Grupa = value; }
        public DateTime DatumsReg { get => _DatumsReg; set => _DatumsReg = value; }
        public DateTime DatumsIzrakstisanas { get => _DatumsIzrakstisanas; set => _DatumsIzrakstisanas = value; }
        public string Serija { get => _Serija; set => _Serija = value; }
        public int NumursNo { get => _NumursNo; set => _NumursNo = value; }
        public int NumursLidz { get => _NumursLidz; set => _NumursLidz = value; }
        public decimal Summa { get => _Summa; set => _Summa = value; }
        public string VardsUzvards { get => _VardsUzvards; set => _VardsUzvards = value; }
        public string PersonasKods { get => _PersonasKods; set => _PersonasKods = value; }
        public string Hash { get => _Hash; set => _Hash = value; }

        /// <summary>
        /// No parameterless constructor exists because this one is declared. The adjacent string
        /// parameters IesniedzejaVeids_, KvisuVeids_ and Grupa_ share a type, so passing them in
        /// the wrong order still compiles.
        /// </summary>
        public KvitsIzlietojums(int KvitsIzlietojumsID_, string IesniedzejaVeids_, string KvisuVeids_, string Grupa_, DateTime DatumsReg_, DateTime DatumsIzrakstisanas_, string Serija_, int NumursNo_, int NumursLidz_, decimal Summa_, string VardsUzvards_, string PersonasKods_, string Hash_)
        {
            KvitsIzlietojumsID = KvitsIzlietojumsID_;
            IesniedzejaVeids = IesniedzejaVeids_;
            KvisuVeids = KvisuVeids_;
            Grupa = Grupa_;
            DatumsReg = DatumsReg_;
            DatumsIzrakstisanas = DatumsIzrakstisanas_;
            Serija = Serija_;
            NumursNo = NumursNo_;
            NumursLidz = NumursLidz_;
            Summa = Summa_;
            VardsUzvards = VardsUzvards_;
            PersonasKods = PersonasKods_;
            Hash = Hash_;
        }
    }
}
