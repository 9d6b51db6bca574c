/*
 * Wraps .NET Regex in a JavaScript-style RegExp surface: a flags string, flag properties, source,
 * and a lastIndex that global patterns advance. Test and Exec share one search step. They search
 * from lastIndex, and a global pattern then stores the end of the match, or 0 on failure. Repeated
 * Exec calls therefore walk successive matches until one returns null.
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

    internal class JsRegExp : Regex
    {
        private string flagsValue = null;
        private bool ignoreCaseValue;
        private bool multilineValue;
        private bool globalValue;
        private int lastIndexValue;

        /// <summary>
        /// Case and multiline options come from resource-string lookups in b. The loop then checks
        /// each flag character, and any character other than g, i or m throws ArgumentException.
        /// </summary>
        public JsRegExp(string a, string b = "") : base(a, ((b.Contains(ResourceStrings.LookupString("",62730)) ? RegexOptions.IgnoreCase : RegexOptions.None) | (b.Contains(ResourceStrings.LookupString("",63467)) ? RegexOptions.Multiline : RegexOptions.None))) {
            flags = b;
            lastIndex = 0;

            var c = b;
            for (int d = 0; d < c.Length; d++)
            {
                var e = c[d];
                switch (e)
                {
                    case 'g':
                        @global = true;
                        break;
                    case 'i':
                        ignoreCase = true;
                        break;
                    case 'm':
                        multiline = true;
                        break;
                    default:
                        throw new ArgumentException(string.Format(ResourceStrings.LookupString("",62598),e));
                }
            }
        }

        public string flags { get { return this.flagsValue; } private set { this.flagsValue=value; } }

        public bool ignoreCase { get { return this.ignoreCaseValue; } private set { this.ignoreCaseValue=value; } }

        public bool multiline { get { return this.multilineValue; } private set { this.multilineValue=value; } }

        public bool @global { get { return this.globalValue; } private set { this.globalValue=value; } }

        public string source { get { return this.pattern;} }

        public int lastIndex { get { return this.lastIndexValue; } private set { this.lastIndexValue=value; } }

        public bool Test(string a) {
            if (string.IsNullOrEmpty(a))
                return false;

            // A start past the end resets lastIndex to 0 and reports no match; a start equal to
            // the length searches the empty remainder.
            var b = this.lastIndex;
            if (b > a.Length)
            {
                this.lastIndex = 0;
                return false;
            }
            var c = b > 0 ? a.Substring(b) : a;
            var d = this.Match(c);
            // Non-global patterns never move lastIndex from 0, so each call searches the whole
            // string.
            if (@global)
                    this.lastIndex = d.Success ? (b+d.Index+d.Length) : 0;

            return d.Success;
        }

        public MatchResult Exec(string a) {
            if (string.IsNullOrEmpty(a))
                return null;
            
            var b = this.lastIndex;
            if (b > a.Length)
            {
                this.lastIndex = 0;
                return null;
            }
            var c = b > 0 ? a.Substring(b) : a;
            var d = this.Match(c);
            if (@global)
                    this.lastIndex = d.Success ? (b+d.Index+d.Length) : 0;

            // Example: a global pattern a on xaya matches at 1 and sets lastIndex 2. The next call
            // matches in ya at 1, giving index 3 and lastIndex 4. The third call searches the
            // empty remainder, fails, resets lastIndex to 0 and returns null.
            if (d.Success)
            {
                MatchResult e = new MatchResult();
                foreach (Group g in d.Groups)
                {
                    // Groups that did not take part are stored as null so positions still line up,
                    // and entry 0 is the whole match.
                    if (g.Success)
                        e.Add(g.Value);
                    else
                        e.Add(null);
                }

                e.input = a;
                e.index = @global ?
                            b+d.Index
                            : d.Index;

                return e;
            }

            return null;
        }
    }
}
