/*
 * String helpers for the chart script code, which build strings from character codes and compare
 * strings under current-culture rules whose options come from EmbeddedArrays.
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


    internal sealed class StringUtils
    {
        /// <summary>
        /// Codes inside the range read from EmbeddedArrays are appended as single chars; others go
        /// through char.ConvertFromUtf32, which yields a surrogate pair above 0xFFFF and throws for
        /// surrogate or out-of-range values.
        /// </summary>
        public static string fromCharCode(params int[] a)
        {
            string s = "";
            for (int i = 0; i < a.Length; i++)
            {
                var c = a[i];
                if (c >= EmbeddedArrays.GetInt(11) && c <= EmbeddedArrays.GetInt(12))
                {
                    s += (char)c;
                }
                else
                {
                    s += char.ConvertFromUtf32(c);
                }
            }
            return s;
        }

        public static string fromCodePoint(int a)
        {
            return char.ConvertFromUtf32(a);
        }
		
		/// <summary>
		/// The culture follows the current thread, so the same two strings may order differently
		/// under different cultures.
		/// </summary>
		internal static int CompareStrings(string a,string b) {
		   return string.Compare(a,b,CultureInfo.CurrentCulture,(CompareOptions)EmbeddedArrays.GetInt(13));
		}
    }
}
