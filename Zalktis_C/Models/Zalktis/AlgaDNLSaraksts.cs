/*
 * Stores one record with an integer identifier, a string number, a PersonalID reference, a
 * DatumsNo and DatumsLidz pair of DateTime values, three int codes, a decimal sum and a text
 * field. Each value sits behind a bare get/set property and is first set by the single
 * ten-argument constructor. The class computes nothing and validates nothing, so the date order,
 * code ranges and sum are only as correct as the values supplied.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
	public class AlgaDNLSaraksts
	{

		private int _AlgaDNLSarakstsID;
		private string _Numurs;
		private int _PersonalID;
		/// <summary>
		/// The date pair is never compared, so a DatumsLidz that falls before DatumsNo is stored
		/// without complaint.
		/// </summary>
		private DateTime _DatumsNo;
		private DateTime _DatumsLidz;
		/// <summary>
		/// Tips, Veids and AprDiena are plain ints with no enum or range behind them, so any
		/// integer, including zero and negatives, is stored.
		/// </summary>
		private int _Tips;
		private int _Veids;
		private int _AprDiena;
		/// <summary>
		/// AprSumma is independent of AprDiena and of the date range, because the class derives
		/// neither one from the other.
		/// </summary>
		private decimal _AprSumma;
		private string _Piezimes;

        public int AlgaDNLSarakstsID
        {
            get
            {
                return _AlgaDNLSarakstsID;
            }
            set
            {
                _AlgaDNLSarakstsID = value;
            }
        }

        public string Numurs
        {
            get
            {
                return _Numurs;
            }
            set
            {
                _Numurs = value;
            }
        }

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

        public int Tips
        {
            get
            {
                return _Tips;
            }
            set
            {
                _Tips = value;
            }
        }

        public int Veids
        {
            get
            {
                return _Veids;
            }
            set
            {
                _Veids = value;
            }
        }

        public int AprDiena
        {
            get
            {
                return _AprDiena;
            }
            set
            {
                _AprDiena = value;
            }
        }

        public decimal AprSumma
        {
            get
            {
                return _AprSumma;
            }
            set
            {
                _AprSumma = value;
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
        /// Tips_, Veids_ and AprDiena_ are three ints in a row, so swapping two of them compiles
        /// silently. Named arguments avoid this.
        /// </summary>
        public AlgaDNLSaraksts(
            int AlgaDNLSarakstsID_,
            string Numurs_,
            int PersonalID_,
            DateTime DatumsNo_,
            DateTime DatumsLidz_,
            int Tips_,
            int Veids_,
            int AprDiena_,
            decimal AprSumma_,
            string Piezimes_
        )
        {
            // Each assignment goes through its property setter, so any check later added to a
            // setter also applies to values given at construction.
            AlgaDNLSarakstsID = AlgaDNLSarakstsID_;
            Numurs = Numurs_;
            PersonalID = PersonalID_;
            DatumsNo = DatumsNo_;
            DatumsLidz = DatumsLidz_;
            Tips = Tips_;
            Veids = Veids_;
            AprDiena = AprDiena_;
            AprSumma = AprSumma_;
            Piezimes = Piezimes_;
        }
    }
}
