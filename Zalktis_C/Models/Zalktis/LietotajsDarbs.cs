/*
 * Holds one record that pairs an int id and an int user id with two DateTime values and a string.
 * All of them are set by the constructor through the setters and stay open to change afterwards.
 */
using System;

namespace Zalktis_C.Models.Zalktis
{
    public class LietotajsDarbs
    {
        private int _LietotajsDarbsID;
        private int _LietotajsID;
        /// <summary>
        /// Nothing here orders TimeIN and TimeOUT: a TimeOUT earlier than TimeIN is stored
        /// unchanged, and TimeOUT - TimeIN then gives a negative TimeSpan.
        /// </summary>
        private DateTime _TimeIN;
        private DateTime _TimeOUT;
        private string _Machine;
        public LietotajsDarbs(int LietotajsDarbsID_, int LietotajsID_, DateTime TimeIN_, DateTime TimeOUT_, string Machine_) 
        {
            LietotajsDarbsID = LietotajsDarbsID_;
            LietotajsID = LietotajsID_;
            TimeIN = TimeIN_;
            TimeOUT = TimeOUT_;
            Machine = Machine_;  
        }  
        public int LietotajsDarbsID 
        {
            get
            {
                return _LietotajsDarbsID;
            }
            set
            {
                _LietotajsDarbsID = value;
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
        public DateTime TimeIN 
        {
            get
            {
                return _TimeIN;
            }
            set
            {
                _TimeIN = value;
            }
        }
        /// <summary>
        /// Because DateTime cannot be null, a record without a known TimeOUT still carries a date
        /// value, so whoever reads it must agree with the writer on which value means unset.
        /// </summary>
        public DateTime TimeOUT 
        {
            get
            {
                return _TimeOUT;
            }
            set
            {
                _TimeOUT = value;
            }
        }
        public string Machine 
        {
            get
            {
                return _Machine;
            }
            set
            {
                _Machine = value;
            }
        }

    }
}
