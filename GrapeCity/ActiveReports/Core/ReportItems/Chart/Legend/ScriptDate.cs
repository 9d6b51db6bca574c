using System;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class ScriptDate
    {

        const long TicksAtEpoch = 621355968000000000L;
        static readonly long MaxTime = EmbeddedArrays.GetLong(0);
        static readonly long MinTime = EmbeddedArrays.GetLong(1);
        static readonly long MaxValidTime = EmbeddedArrays.GetLong(2);
        static readonly long MinValidTime = EmbeddedArrays.GetLong(3);
        private long p_time;
        private TimeZoneInfo _timeZoneInfo;
        private DateTime? _dateTime;

        public static double Now()
        {
            return new ScriptDate(System.DateTime.Now, null).p_time;
        }

        public static bool operator <(ScriptDate date1, ScriptDate date2)
        {
            if (date1.IsInvalid || date2.IsInvalid)
                return false;
            return date1.p_time < date2.p_time;
        }
        public static bool operator >(ScriptDate date1, ScriptDate date2)
        {
            if (date1.IsInvalid || date2.IsInvalid)
                return false;
            return date1.p_time > date2.p_time;
        }
        public static bool operator <=(ScriptDate date1, ScriptDate date2)
        {
            if (date1.IsInvalid || date2.IsInvalid)
                return false;
            return date1.p_time <= date2.p_time;
        }
        public static bool operator >=(ScriptDate date1, ScriptDate date2)
        {
            if (date1.IsInvalid || date2.IsInvalid)
                return false;
            return date1.p_time >= date2.p_time;
        }

        /// <summary>
        /// Get year of date part.
        /// </summary>
        public double getFullYear()
        {
            return this.IsInvalid ? double.NaN : this.ToLocal(this._dateTime.Value).Year;
        }

        /// <summary>
        /// Set year of date part.
        /// </summary>
        public void setFullYear(double value)
        {
            if(this.IsInvalid)
                return;
            var localDate = this._dateTime.Value;
            var localDate1st = new DateTime(localDate.Ticks, localDate.Kind);
            double nbYears = value - localDate1st.Year;
            int nbDays = localDate1st.Day;
            if (!IsValidNumber(nbYears))
            {
                SetDate(MaxTime);
                return;
            }
            localDate1st = localDate1st.AddYears(Convert.ToInt32(nbYears));
            int nbDays1 = localDate1st.Day;
            if (nbDays1 != nbDays)
                localDate1st = localDate1st.AddDays(nbDays - nbDays1);
            setLocalTime(localDate1st);
        }

        /// <summary>
        /// Get month of date part.
        /// </summary>
        public double getMonth()
        {
            return this.IsInvalid ? double.NaN : this.ToLocal(this._dateTime.Value).Month - 1; // <= by ECMA standard, the month is zero-indexed
        }

        /// <summary>
        /// Set month of date part.
        /// </summary>
        public void setMonth(double value)
        {
            if (this.IsInvalid)
                return;
            var localDate = this._dateTime.Value;
            var localDate1st = new DateTime(localDate.Ticks, localDate.Kind);
            int nbDays = localDate1st.Day;
            double nbMonths = value - (localDate1st.Month - 1);
            if (!IsValidNumber(nbMonths))
            {
                SetDate(MaxTime);
                return;
            }
            localDate1st = localDate1st.AddMonths(Convert.ToInt32(nbMonths));
            int nbdays = localDate1st.Day;
            if (nbdays != nbDays)
                localDate1st = localDate1st.AddDays(nbDays - nbdays);
            setLocalTime(localDate1st);
        }
        /// <summary>
        /// Get date in the month of the date.
        /// </summary>
        public double getDate()
        {
            return this.IsInvalid ? double.NaN : this.ToLocal(this._dateTime.Value).Day;
        }

        /// <summary>
        /// Set date in the month of the date.
        /// </summary>
        public void setDate(double value)
        {
            if (this.IsInvalid)
                return;
            var localDate = this._dateTime.Value;
            var localDate1st = new DateTime(localDate.Ticks, localDate.Kind);
            setLocalTime(localDate1st.AddDays(value - this.getDate()));
        }

        /// <summary>
        /// Get hours of the date.
        /// @returns hours指定日期对象的时间值。返回值是地方时。
        /// </summary>
        public double getHours()
        {
            return this.IsInvalid ? double.NaN : this.ToLocal(this._dateTime.Value).Hour;
        }

        /// <summary>
        /// Set hours of the date.
        /// </summary>
        public void setHours(double value)
        {
            if (this.IsInvalid)
                return;
            var localDate = this._dateTime.Value;
            var localDate1st = new DateTime(localDate.Ticks, localDate.Kind);
            setLocalTime(localDate1st.AddHours(value - this.getHours()));
        }

        /// <summary>
        /// Get miniutes of the date.
        /// </summary>
        public double getMinutes()
        {
            return this.IsInvalid ? double.NaN : this.ToLocal(this._dateTime.Value).Minute;
        }

        /// <summary>
        /// Set miniutes of the date.
        /// </summary>
        public void setMinutes(double value)
        {
            if (this.IsInvalid)
                return;
            var localDate = this._dateTime.Value;
            var localDate1st = new DateTime(localDate.Ticks, localDate.Kind);
            setLocalTime(localDate1st.AddMinutes(value - this.getMinutes()));
        }

        /// <summary>
        /// Get seconds of the date.
        /// </summary>
        public double getSeconds()
        { 
            return this.IsInvalid ? double.NaN : this.ToLocal(this._dateTime.Value).Second;
        }

        /// <summary>
        /// Set seconds of the date.
        /// </summary>
        public void setSeconds(double value)
        {
            if (this.IsInvalid)
                return;
            var localDate = this._dateTime.Value;
            var localDate1st = new DateTime(localDate.Ticks, localDate.Kind);
            setLocalTime(localDate1st.AddSeconds(value - this.getSeconds()));
        }

        /// <summary>
        /// Get milliseconds of the date.
        /// </summary>
        public double getMilliseconds()
        {
            return this.IsInvalid ? double.NaN : this.ToLocal(this._dateTime.Value).Millisecond;
        }

        /// <summary>
        /// Set milliseconds of the date.
        /// </summary>
        public void setMilliseconds(double value)
        {
            if (this.IsInvalid)
                return;
            var localDate = this._dateTime.Value;
            var localDate1st = new DateTime(localDate.Ticks, localDate.Kind);
            setLocalTime(localDate1st.AddMilliseconds(value - this.getMilliseconds()));
        }

        /// <summary>
        /// Get date in the week of the date.
        /// </summary>
        public double getDay()
        {
            return this.IsInvalid ? double.NaN : (int)(this.ToLocal(this._dateTime.Value).DayOfWeek);
        }
        /// <summary>
        /// Get time of the date.
        /// </summary>
        public double getTime()
        {
            return this.IsInvalid ? double.NaN : this.p_time; 
        }

        /// <summary>
        /// The value when convert to a number.
        /// </summary>

        public double valueOf()
        {
            return this.IsInvalid ? double.NaN : this.p_time;
        }

        /// <summary>
        /// Check the equalability of two objects.
        /// <param name="value">any object</param>
        /// </summary>
        public override bool Equals(object value)
        {
            if (value == null || this.IsInvalid)
                return false;

            ScriptDate dt2 = value as ScriptDate;
            if (dt2 != null)
                return this.p_time == dt2.p_time;

            return false;
        }

        public override int GetHashCode()
        {
            return base.GetHashCode();
        }

        /// <summary>
        /// Convert the date to a string.
        /// </summary>
        public override string ToString()
        {
            return IsInvalid ? String.Empty : ConvertHelper.toString(this._dateTime.Value.ToLocalTime());
        }

        /// <summary>
        /// Convert the date to a string.
        /// <param name="format">The format: "s","o" and other .net datetime format string.</param>
        /// </summary>
        public string ToString(string format)
        {
            if (this.IsInvalid) return String.Empty;

            switch (format)
            {
                //<value> (GMT)
                case "s"://sortable (eg. 2008-03-20T11:53:01)
                case "o"://round-trip
                    return this._dateTime.Value.ToUniversalTime().ToString(format);
                default:
                    //same with Local Date
                    return this.ToLocal(this._dateTime.Value).ToString(format);
            }
        }

        // Get a DateTime if it is an absolute time.
        public DateTime? getLocalDateTime()
        {
            return this.IsInvalid ? null : this._dateTime;
        }
    }
}
