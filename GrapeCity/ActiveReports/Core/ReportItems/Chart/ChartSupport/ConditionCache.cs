/*
 * Parses and caches the rule-condition strings that chart rules carry. A string holds clauses
 * joined by "\0AND\0". Each clause is a field name, a "\0", then "\0"-separated values, closed by
 * a final "\0". ConditionCache splits each distinct string once into RuleCondition objects and
 * keeps them keyed by that string, plus a one-entry shortcut for the last string seen.
 * RuleCondition decides whether a resolved value matches one of its values, by exact text, by a
 * rounded numeric key, or by DateTime ticks.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using V = GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Duplex;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal sealed class ConditionCache
    {
        internal const string ContainerDelimeter = "\0AND\0";
        internal const char ValueDelimeter = '\0';

        #region private
        private string _lastExpression;
        private RuleCondition[] _lastByConditionCache;

        private readonly Dictionary<string, RuleCondition[]> _conditionCache = new Dictionary<string, RuleCondition[]>();

        private static readonly string[] ContainerDelimeterArray = new[] { ConditionCache.ContainerDelimeter };
        #endregion

        public RuleCondition[] Get(string value)
        {
            // This is a reference comparison, so it hits only when the very same string instance
            // is passed again. An equal but distinct string goes on to the dictionary lookup.
            if ((object)value == (object)_lastExpression)
                return _lastByConditionCache;

            RuleCondition[] conditions;
            if (!_conditionCache.TryGetValue(value, out conditions))
            {
                // StringSplitOptions.None keeps empty segments. A leading, trailing or doubled
                // delimiter therefore yields an empty clause, which RuleCondition marks as
                // malformed.
                string[] segments = value.Split(ContainerDelimeterArray, StringSplitOptions.None);
                conditions = segments.Select(s => new RuleCondition(s)).ToArray();
                // Entries are never removed, so every distinct string stays cached for the life of
                // the cache.
                _conditionCache.Add(value, conditions);
            }

            _lastExpression = value;
            _lastByConditionCache = conditions;

            return conditions;
        }
    }

    internal sealed class RuleCondition
    {
        private readonly HashSet<string> _values;
        private readonly bool _isMalformed;
        private Dictionary<double, List<string>> _numericCache;
        private HashSet<long> _dateTimeCache;
        private readonly string _field;

        private static readonly char[] ValueDelimeterArray = new[] { ConditionCache.ValueDelimeter };

        public string Name => _field;

        public RuleCondition(string condition)
        {
            // Example: "Region\0East\0West\0" has its first "\0" at index 6 and its last at 16,
            // giving field "Region" and values {East, West}. A clause without a second "\0" is
            // flagged malformed and keeps a null field and null values; the error surfaces only
            // when ThrowIfMalformed runs.
            int fieldLength = condition.IndexOf(ConditionCache.ValueDelimeter);
            int valueStart = fieldLength + 1;
            int valueLength = condition.LastIndexOf(ConditionCache.ValueDelimeter) - valueStart;
            if (fieldLength < 0 || valueLength < 0)
            {
                _isMalformed = true;
                return;
            }

            _field = condition.Substring(0, fieldLength);
            // Ordinal comparison makes text matches exact and case-sensitive.
            _values = new HashSet<string>(condition.Substring(valueStart, valueLength).Split(RuleCondition.ValueDelimeterArray), StringComparer.Ordinal);
        }

        public void ThrowIfMalformed()
        {
            if (_isMalformed)
                throw new ArgumentOutOfRangeException("ContainerDelimeter", "Malformed rule condition container.");
        }

        public bool Contains(object value)
        {
            // The first test compares the value's current-culture text against the stored strings.
            string stringValue = $"{value}";
            if (_values.Contains(stringValue))
                return true;

            // These fallbacks catch values whose text differs from the stored text. Their lookup
            // tables are built on first use and then kept.
            if (value is double num)
            {
                return AreClose(num, stringValue);
            }
            else if (value is DateTime dt)
            {
                return (_dateTimeCache ?? (_dateTimeCache = GetDateTimeCache())).Contains(dt.Ticks);
            }
            return false;
        }

        private bool AreClose(double left, string str)
        {
            if (str.Length == 0)
                return false;
            
            // Rounding to 5 places gives 0.1+0.2 (0.30000000000000004) and a stored "0.3" the same
            // key, 0.3. Candidates that share the key must also match the value's text at the
            // first character, and for some ranges at one more position. That is the second
            // character below -1, the third between 0 and 1, and the fourth between -1 and 0. NaN
            // and empty text never match.
            var key = Forget(left);
            if (Double.IsNaN(key) ||
                !(_numericCache ?? (_numericCache = GetNumericCache())).TryGetValue(key, out List<string> numbers))
                return false;

            foreach (var right in numbers)
            {
                if (right[0] != str[0])
                    continue;
                if (left < -1d && right.Length > 1 && str.Length > 1 && right[1] != str[1])
                    continue;
                if (left > 0d && left < 1d && right.Length > 2 && str.Length > 2 && right[2] != str[2])
                    continue;
                if (left > -1d && left < 0 && right.Length > 3 && str.Length > 3 && right[3] != str[3])
                    continue;
                return true;
            }
            return false;
        }

        private Dictionary<double, List<string>> GetNumericCache()
        {
            var cache = new Dictionary<double, List<string>>();
            foreach (var v in _values)
            {
                // Entries that fail to parse under the invariant culture are left out. Several
                // strings can share one key; for example "0.3" and "0.30000" both map to 0.3.
                if (Double.TryParse(v, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture.NumberFormat, out double num))
                {
                    var key = Forget(num);
                    if (!cache.TryGetValue(key, out List<string> numbers))
                        cache.Add(key, numbers = new List<string>());
                    numbers.Add(v);
                }
            }
            return cache;
        }

        private HashSet<long> GetDateTimeCache()
        {
            var cache = new HashSet<long>();
            foreach (var v in _values)
            {
                // DateTimes are matched against entries stored as tick counts; entries that are
                // not integers are skipped.
                if(Int64.TryParse(v, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture.NumberFormat, out long num))
                    cache.Add(num);
            }
            return cache;
        }

        private static double Forget(double value)
            => Math.Round(value, 5);
    }
}
