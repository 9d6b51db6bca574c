/*
 * Holds one record of eight values: an int id, four strings, two DateTime values and a second int
 * id. The constructor fills them through the property setters, and they can be changed freely
 * afterwards. No property validates or transforms its value, so whatever a caller passes,
 * including null strings, is stored as it is.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class Lietotajs
    {
        private int _LietotajsID;
        private string _Email;
        private string _Vards;
        private string _Uzvards;
        /// <summary>
        /// Hash and HashDate are separate fields: replacing Hash through its setter leaves HashDate
        /// unchanged, so a caller that changes one has to set the other itself.
        /// </summary>
        private string _Hash;
        private DateTime _HashDate;
        private int _LomaID;
        private DateTime _Laiks;
        /// <summary>
        /// DateTime is a value type, so HashDate and Laiks always hold some date; a caller without
        /// a real value has to pass one anyway, for example default(DateTime), which is
        /// DateTime.MinValue.
        /// </summary>
        public Lietotajs(int LietotajsID_, string Email_, string Vards_, string Uzvards_, string Hash_, DateTime HashDate_, int LomaID_, DateTime Laiks_) 
        {
            LietotajsID = LietotajsID_;
            Email = Email_;
            Vards = Vards_;
            Uzvards = Uzvards_;
            Hash = Hash_;
            HashDate = HashDate_;
            LomaID = LomaID_;
            Laiks = Laiks_;  
        }  
        public int LietotajsID 
        {
            get
            {
                return _LietotajsID;
            }
            set
            {
                _LietotajsID = value;
            }
        }
        public string Email 
        {
            get
            {
                return _Email;
            }
            set
            {
                _Email = value;
            }
        }
        public string Vards 
        {
            get
            {
                return _Vards;
            }
            set
            {
                _Vards = value;
            }
        }
        public string Uzvards 
        {
            get
            {
                return _Uzvards;
            }
            set
            {
                _Uzvards = value;
            }
        }
        public string Hash 
        {
            get
            {
                return _Hash;
            }
            set
            {
                _Hash = value;
            }
        }
        public DateTime HashDate 
        {
            get
            {
                return _HashDate;
            }
            set
            {
                _HashDate = value;
            }
        }
        public int LomaID 
        {
            get
            {
                return _LomaID;
            }
            set
            {
                _LomaID = value;
            }
        }
        public DateTime Laiks 
        {
            get
            {
                return _Laiks;
            }
            set
            {
                _Laiks = value;
            }
        }

    }
}
