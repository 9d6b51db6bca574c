/*
 * Stores one record with an integer identifier, a string number, a PersonalID reference, a
 * DatumsNo and DatumsLidz pair of DateTime values, a decimal sum, three decimal rates and a text
 * field. Each value lives in a private field behind a bare get/set property. The single
 * constructor takes all ten values and assigns them through those properties. No value is checked,
 * compared or derived, so the object reflects exactly what its creator or later setters put in.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
	public class AlgaAutorligumuSaraksts
	{

		private int _AlgaAutorligumuSarakstsID;
		private string _LigumaNumurs;
		private int _PersonalID;
		/// <summary>
		/// DatumsNo and DatumsLidz are never compared, so a record whose DatumsLidz falls before
		/// DatumsNo is accepted, and a caller passing default(DateTime) stores DateTime.MinValue.
		/// </summary>
		private DateTime _DatumsNo;
		private DateTime _DatumsLidz;
		private decimal _LigumaSumma;
		/// <summary>
		/// The three rate fields are stored as given, with no range check, and none of them is ever
		/// applied to LigumaSumma inside this class.
		/// </summary>
		private decimal _AttaisnotoIzdevumuLikme;
		private decimal _IINLikme;
		private decimal _VSAOILikme;
		private string _Piezimes;

        public int AlgaAutorligumuSarakstsID
        {
            get
            {
                return _AlgaAutorligumuSarakstsID;
            }
            set
            {
                _AlgaAutorligumuSarakstsID = value;
            }
        }

        public string LigumaNumurs
        {
            get
            {
                return _LigumaNumurs;
            }
            set
            {
                _LigumaNumurs = value;
            }
        }

        /// <summary>
        /// PersonalID is a plain integer reference, and the class does not confirm that a matching
        /// record exists.
        /// </summary>
        public int PersonalID
        {
            get
            {
                return _PersonalID;
            }
            set
            {
                _PersonalID = value;
            }
        }

        public DateTime DatumsNo
        {
            get
            {
                return _DatumsNo;
            }
            set
            {
                _DatumsNo = value;
            }
        }

        public DateTime DatumsLidz
        {
            get
            {
                return _DatumsLidz;
            }
            set
            {
                _DatumsLidz = value;
            }
        }

        public decimal LigumaSumma
        {
            get
            {
                return _LigumaSumma;
            }
            set
            {
                _LigumaSumma = value;
            }
        }

        public decimal AttaisnotoIzdevumuLikme
        {
            get
            {
                return _AttaisnotoIzdevumuLikme;
            }
            set
            {
                _AttaisnotoIzdevumuLikme = value;
            }
        }

        public decimal IINLikme
        {
            get
            {
                return _IINLikme;
            }
            set
            {
                _IINLikme = value;
            }
        }

        public decimal VSAOILikme
        {
            get
            {
                return _VSAOILikme;
            }
            set
            {
                _VSAOILikme = value;
            }
        }

        public string Piezimes
        {
            get
            {
                return _Piezimes;
            }
            set
            {
                _Piezimes = value;
            }
        }

        /// <summary>
        /// Three rate parameters follow LigumaSumma_, all of them decimals, so a misordered call
        /// compiles and stores each rate in the wrong field.
        /// </summary>
        public AlgaAutorligumuSaraksts(
            int AlgaAutorligumuSarakstsID_,
            string LigumaNumurs_,
            int PersonalID_,
            DateTime DatumsNo_,
            DateTime DatumsLidz_,
            decimal LigumaSumma_,
            decimal AttaisnotoIzdevumuLikme_,
            decimal IINLikme_,
            decimal VSAOILikme_,
            string Piezimes_
        )
        {
            AlgaAutorligumuSarakstsID = AlgaAutorligumuSarakstsID_;
            LigumaNumurs = LigumaNumurs_;
            PersonalID = PersonalID_;
            DatumsNo = DatumsNo_;
            DatumsLidz = DatumsLidz_;
            LigumaSumma = LigumaSumma_;
            AttaisnotoIzdevumuLikme = AttaisnotoIzdevumuLikme_;
            IINLikme = IINLikme_;
            VSAOILikme = VSAOILikme_;
            // Piezimes may be null, and it is stored as is, so later reads return that same value.
            Piezimes = Piezimes_;
        }

	}
}
