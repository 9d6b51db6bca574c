/*
 * Models a date as a millisecond count (p_time) kept alongside a local DateTime (_dateTime). Every
 * constructor funnels into either setLocalTime, which derives p_time from a DateTime, or SetDate,
 * which derives the DateTime from p_time, so the two fields always change together. Getters and
 * comparison operators then read whichever form they need. Dictionary helpers give script-style
 * get and set on dictionaries.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// The simulation of javascript Date
    /// </summary>
    internal partial class ScriptDate
    {
        public ScriptDate(double year, double month, double date, TimeZoneInfo tzi = null) : this(year, month, date, 0, 0, 0, 0, tzi) { }

        public ScriptDate(double year, double month, double date, double hours, TimeZoneInfo tzi = null) : this(year, month, date, hours, 0, 0, 0, tzi) { }

        public ScriptDate(double year, double month, double date, double hours, double minutes, TimeZoneInfo tzi = null) : this(year, month, date, hours, minutes, 0, 0, tzi) { }

        public ScriptDate(double year, double month, double date, double hours, double minutes, double seconds, TimeZoneInfo tzi = null) : this(year, month, date, hours, minutes, seconds, 0, tzi) { }


        /// <summary>
        /// The month is zero-based, so it is validated and converted as month + 1. Any NaN or
        /// infinite part stores MaxTime instead of throwing.
        /// </summary>
        public ScriptDate(double year, double month, double date, double hours, double minutes, double seconds, double milliseconds, TimeZoneInfo tzi=null)
        {
            _timeZoneInfo = tzi ?? TimeZoneInfo.Local;
            if (!IsValidNumber(year) || !IsValidNumber(month + 1) || !IsValidNumber(date) ||
                      !IsValidNumber(hours) || !IsValidNumber(minutes) || !IsValidNumber(seconds) ||
                      !IsValidNumber(milliseconds)) this.SetDate(MaxTime);
            else
            {
                // Convert.ToInt32 rounds to the nearest integer, so month 0 becomes January (1).
                // An out-of-range part such as day 32 makes the DateTime constructor throw rather
                // than roll over.
                DateTime localDate = this.ToDateTime(Convert.ToInt32(year), Convert.ToInt32(month + 1), Convert.ToInt32(date), Convert.ToInt32(hours), Convert.ToInt32(minutes), Convert.ToInt32(seconds), Convert.ToInt32(milliseconds));
                this.setLocalTime(localDate);
            }
        }

        /// <summary>
        /// Constructor to create a Date-Time.
        /// </summary>
        public ScriptDate(DateTime value, TimeZoneInfo tzi = null)
        {
            _timeZoneInfo = tzi ?? TimeZoneInfo.Local;
            // Only Utc values are converted; Local and Unspecified values are taken as already
            // local.
            var localDate = value.Kind == DateTimeKind.Utc ? this.ToLocal(value) : value;
            this.setLocalTime(localDate);
        }
        /// <summary>
        /// Constructor to create a Date.
        /// </summary>
        public ScriptDate(double? value, TimeZoneInfo tzi = null)
        {
            _timeZoneInfo = tzi ?? TimeZoneInfo.Local;
            long date = 0; 
            // A null value leaves 0, the epoch. NaN and values above MaxTime clamp to MaxTime,
            // values below MinTime clamp to MinTime, and fractions are rounded.
            if (value != null)
            {
                if (value > MaxTime || double.IsNaN(value.Value))
                    date = MaxTime;
                else if (value < MinTime)
                    date = MinTime;
                else
                    date = Convert.ToInt64(value);
            }
            this.SetDate(date);
        }

        private bool IsValidNumber(double value)
        {
           // Rejects NaN and both infinities; every finite double passes.
           return !double.IsNaN(value) && value <= double.MaxValue && value >= double.MinValue;
        }

        private bool IsInvalid
        {
            get
            {
                // Getters return NaN, comparisons return false and ToString returns empty when
                // this holds.
                return (p_time > MaxValidTime || p_time < MinValidTime || !_dateTime.HasValue) ;
            }
        }

        private void setLocalTime(DateTime value)
        {
            this._dateTime = value;
            // Ticks are 100 ns, so dividing by 10000 gives milliseconds, truncating
            // sub-millisecond ticks. For example, UTC epoch plus 10,000,000 ticks gives 1000.
            this.p_time = (value.ToUniversalTime().Ticks - TicksAtEpoch) / 10000L;
        }
        private void SetDate(Int64 value)
        {
            this.p_time = value;
            // Reverses the conversion in setLocalTime and stores the result as a Local-kind
            // DateTime.
            this._dateTime = new DateTime(p_time * 10000L + TicksAtEpoch, DateTimeKind.Utc).ToLocalTime();
        }
        private DateTime ToDateTime(int year, int month, int day, int hours = 0, int mintues = 0, int seconds = 0, int miliseconds = 0)
        {
            return new DateTime(year, month, day, hours, mintues, seconds, miliseconds, DateTimeKind.Local);
        }
        private DateTime ToLocal(DateTime value)
        {
            return value.ToLocalTime();
        }

    }
    internal static class DictionaryExtensions {
        /// <summary>
        /// A missing key yields default(TValue) instead of throwing.
        /// </summary>
        public static TValue get<TKey, TValue>(this Dictionary<TKey, TValue> dict, TKey key)
            => dict.ContainsKey(key) ? dict[key] : default(TValue);
        public static void set<TKey, TValue>(this Dictionary<TKey, TValue> dict, TKey key, TValue val)
            => dict[key] = val;
    }
}
