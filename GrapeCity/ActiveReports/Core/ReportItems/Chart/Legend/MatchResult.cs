/*
 * A list of strings that also carries a numeric index and an input string, each kept in a private
 * field and exposed through a plain get/set property with no checks.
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

    internal class MatchResult : List<String>
    {
        private double indexValue;
        private string inputValue;

        /// <summary>
        /// Stored as a double, so fractional or negative values are kept exactly as given.
        /// </summary>
        public double index { get { return this.indexValue; } set { this.indexValue= value; } }

        public String input { get { return this.inputValue; } set { this.inputValue= value; } }
    }
}
