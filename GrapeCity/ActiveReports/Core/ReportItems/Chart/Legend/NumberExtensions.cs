/*
 * Extension methods that turn doubles into text with invariant-culture formatting: toFixed rounds
 * to a digit count and formats with a looked-up format prefix, and the toString overloads cover
 * plain, nullable and radix-based output.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using global::System;
    using global::System.Collections.Generic;
    using global::System.ComponentModel;
    using global::System.Drawing;
    using global::System.Linq;
    using global::System.Text;
    using global::System.IO;
    using global::System.Collections;
    using global::System.Text.RegularExpressions;
    using global::System.Globalization;

    internal static class NumberExtensions{
        /// <summary>
        /// A null digit count means zero, and rounding treats midpoints away from zero, so 2.5 with
        /// no count is rounded to 3 rather than to 2 before it is formatted.
        /// </summary>
        public static string toFixed(this double a, double? b = null) {
            if (!b.HasValue)
                b = 0;
            var c = Convert.ToInt32(b);
            var d = "";
            double e;

            e = Math.Round(a, (int)c,MidpointRounding.AwayFromZero);
            d += ResourceStrings.LookupString("", 58639) + c;
                
            return e.ToString(d, CultureInfo.InvariantCulture);
        }

        public static string toString(this double a) {
            return a.ToString(CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// A null value throws ArgumentNullException instead of producing text.
        /// </summary>
        public static string toString(this double? a) {
            if (!a.HasValue)
                throw new ArgumentNullException();

            return toString(a.Value);
        }
		
		/// <summary>
		/// NaN is checked first, so it gives "NaN" for every radix; any other radix truncates to
		/// long and uses Convert.ToString, which accepts only bases 2, 8, 10 and 16.
		/// </summary>
		public static string toString(this double a, int b = 10) {
            if (double.IsNaN(a))
                return "NaN";
                
            if (b != 10)
                return Convert.ToString((long)a, b);
            else
                return toString(a);
        }

    }
}
