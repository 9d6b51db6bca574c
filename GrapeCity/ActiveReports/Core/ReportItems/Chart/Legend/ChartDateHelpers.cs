/*
 * Builds shifted or truncated copies of ScriptDate values. Each add method copies the input
 * through its time value, then moves one component with the matching getter and setter, so the
 * caller's date is left unchanged. Any value outside a component's usual range is passed to the
 * setter as is. _isMonthLastDay uses the same copy-and-shift step to compare months.
 * _groupByDateMode rebuilds a date from the components that the mode keeps, and throws
 * ChartException2 when no mode matches.
 */
using System;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartDateHelpers
    {
        public static ScriptDate _addDays(ScriptDate date, int days)
        {
            // Copying by time value first keeps this method free of side effects on its argument,
            // and each add method below follows the same pattern.
            ScriptDate result = new ScriptDate(date.getTime(), null);
            result.setDate(result.getDate() + days);
            return result;
        }

        public static ScriptDate _addMonths(ScriptDate date, int months)
        {
            ScriptDate result = new ScriptDate(date.getTime(), null);
            result.setMonth(result.getMonth() + months);
            return result;
        }

        public static ScriptDate _addYears(ScriptDate date, int years)
        {
            ScriptDate result = new ScriptDate(date.getTime(), null);
            result.setFullYear(result.getFullYear() + years);
            return result;
        }

        public static ScriptDate _addHours(ScriptDate date, int hours)
        {
            ScriptDate result = new ScriptDate(date.getTime(), null);
            result.setHours(result.getHours() + hours);
            return result;
        }

        public static ScriptDate _addMinutes(ScriptDate date, int minutes)
        {
            ScriptDate result = new ScriptDate(date.getTime(), null);
            result.setMinutes(result.getMinutes() + minutes);
            return result;
        }

        public static ScriptDate _addSeconds(ScriptDate date, int seconds)
        {
            ScriptDate result = new ScriptDate(date.getTime(), null);
            result.setSeconds(result.getSeconds() + seconds);
            return result;
        }

        public static bool _isMonthLastDay(ScriptDate date)
        {
            ScriptDate nextDay = new ScriptDate(date.getTime(), null);
            // The copy moves by an embedded day count, and only its month is read afterwards.
            nextDay.setDate(nextDay.getDate() + EmbeddedArrays.GetDouble(1));
            // The same-month test becomes 1 or 0 and is then compared with an embedded constant,
            // so the result depends on that constant as well as on the month check.
            return (nextDay.getMonth() == date.getMonth() ? 1 : 0) == EmbeddedArrays.GetInt(0);
        }

        public static ScriptDate _groupByDateMode(ScriptDate date, DateMode mode)
        {
            // Modes are tested in order and the first match wins; each later branch keeps one more
            // date component, from the year alone up to milliseconds.
            if (mode == (DateMode)EmbeddedArrays.GetInt(18))
            {
                return new ScriptDate(date.getFullYear(), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(1), null);
            }
            if (mode == (DateMode)EmbeddedArrays.GetInt(17))
            {
                return new ScriptDate(date.getFullYear(), date.getMonth(), EmbeddedArrays.GetDouble(1), null);
            }
            // Two modes share the same truncation to year, month and day.
            if (mode == (DateMode)EmbeddedArrays.GetInt(24) || mode == (DateMode)EmbeddedArrays.GetInt(19))
            {
                return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), null);
            }
            if (mode == (DateMode)EmbeddedArrays.GetInt(14))
            {
                return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), date.getHours(), null);
            }
            if (mode == (DateMode)EmbeddedArrays.GetInt(2))
            {
                return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), date.getHours(), date.getMinutes(), null);
            }
            if (mode == (DateMode)EmbeddedArrays.GetInt(1))
            {
                return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), date.getHours(), date.getMinutes(), date.getSeconds(), null);
            }
            // The default mode keeps every component, so it returns a rebuilt copy of the date.
            if (mode == default(DateMode))
            {
                return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), date.getHours(), date.getMinutes(), date.getSeconds(), date.getMilliseconds(), null);
            }
            // Any other mode value ends here, including an integer cast to DateMode that matches
            // no branch.
            throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(6), Array.Empty<object>());
        }
    }
}
