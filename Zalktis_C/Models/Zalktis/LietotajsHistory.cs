/*
 * Holds the same eight values as Lietotajs, with the same names and types, plus its own int id and
 * a ChangeByUserID. All of them are assigned by the constructor through the setters and can be
 * replaced later. No code here copies anything from a Lietotajs object; whoever builds a row
 * passes every value in.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class LietotajsHistory
    {
        private int _LietotajsHistoryID;
        private int _LietotajsID;
        private string _Email;
        private string _Vards;
        private string _Uzvards;
        private string _Hash;
        private DateTime _HashDate;
        private int _LomaID;
        private DateTime _Laiks;
        /// <summary>
        /// ChangeByUserID and LietotajsID are both plain ints, so nothing stops them from being
        /// equal or from being swapped when the object is constructed.
        /// </summary>
        private int _ChangeByUserID;
        /// <summary>
        /// The ten parameters follow the Lietotajs constructor order, with LietotajsHistoryID added
        /// first and ChangeByUserID last, so the properties of a Lietotajs can be passed in their
        /// own sequence between those two.
        /// </summary>
        public LietotajsHistory(int LietotajsHistoryID_, int LietotajsID_, string Email_, string Vards_, string Uzvards_, string Hash_, DateTime HashDate_, int LomaID_, DateTime Laiks_, int ChangeByUserID_) 
        {
            LietotajsHistoryID = LietotajsHistoryID_;
            LietotajsID = LietotajsID_;
            Email = Email_;
            Vards = Vards_;
            Uzvards = Uzvards_;
            Hash = Hash_;
            HashDate = HashDate_;
            LomaID = LomaID_;
            Laiks = Laiks_;
            ChangeByUserID = ChangeByUserID_;  
        }  
        public int LietotajsHistoryID 
        {
            get
            {
                return _LietotajsHistoryID;
            }
            set
            {
                _LietotajsHistoryID = value;
            }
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
        /// <summary>
        /// HashDate is kept next to Hash as an independent value; either one can be set without the
        /// other changing.
        /// </summary>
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
        /// <summary>
        /// ChangeByUserID comes last in both the fields and the constructor, so adding a parameter
        /// after it changes the argument list of every call site.
        /// </summary>
        public int ChangeByUserID 
        {
            get
            {
                return _ChangeByUserID;
            }
            set
            {
                _ChangeByUserID = value;
            }
        }

    }
}
