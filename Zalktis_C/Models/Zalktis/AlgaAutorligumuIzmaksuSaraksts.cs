/*
 * Stores an integer identifier, a string number, two DateTime values and a free-text field as a
 * plain mutable object, filled by its five-argument constructor and editable afterwards through
 * bare get/set properties. The System import is here only for DateTime.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
	public class AlgaAutorligumuIzmaksuSaraksts
	{

		private int _AlgaAutorligumuIzmaksuSarakstsID;
		/// <summary>
		/// Numurs is a string, so it may be null or empty and can keep leading zeros or letters,
		/// because no format is checked.
		/// </summary>
		private string _Numurs;
		/// <summary>
		/// Both DateTime fields keep whatever day and time part they arrive with, since nothing
		/// trims them or checks their order against each other.
		/// </summary>
		private DateTime _AprMenesis;
		private DateTime _IzmMenesis;
		private string _Piezimes;

        public int AlgaAutorligumuIzmaksuSarakstsID
        {
            get
            {
                return _AlgaAutorligumuIzmaksuSarakstsID;
            }
            set
            {
                _AlgaAutorligumuIzmaksuSarakstsID = value;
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

        public DateTime AprMenesis
        {
            get
            {
                return _AprMenesis;
            }
            set
            {
                _AprMenesis = value;
            }
        }

        public DateTime IzmMenesis
        {
            get
            {
                return _IzmMenesis;
            }
            set
            {
                _IzmMenesis = value;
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
        /// The two DateTime parameters share a type and are next to each other, so swapping them at
        /// a call site compiles silently.
        /// </summary>
        public AlgaAutorligumuIzmaksuSaraksts(
            int AlgaAutorligumuIzmaksuSarakstsID_,
            string Numurs_,
            DateTime AprMenesis_,
            DateTime IzmMenesis_,
            string Piezimes_
        )
        {
            AlgaAutorligumuIzmaksuSarakstsID = AlgaAutorligumuIzmaksuSarakstsID_;
            Numurs = Numurs_;
            AprMenesis = AprMenesis_;
            IzmMenesis = IzmMenesis_;
            Piezimes = Piezimes_;
        }

	}
}
