/*
 * Tries to collapse a set of chart rules into a single PlotStyle. This only happens when every
 * rule has exactly one action and all those actions carry the same property names and values in
 * the same order; the shared list is then mapped onto a DefaultPlotStyle. The mapping accepts only
 * "style." paths it knows, at most one section deep. TryApplyProperties first replays the list on
 * a throwaway style, so a target is either fully updated or left untouched.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal static class PlotStyleParser
    {
        private const string StylePrefix = "style.";

        /// <summary>
        /// Returns null for an empty list, for rules that differ, or when the mapper rejects any
        /// property name; a single rule on its own is enough to produce a style.
        /// </summary>
        public static PlotStyle TryCreatePlotStyle(IReadOnlyList<ChartRule> ruleSets)
        {
            if (ruleSets.Count == 0)
                return null;

            var expected = GetProperties(ruleSets[0]);
            if (expected == null)
                return null;

            foreach (var ruleSet in ruleSets.Skip(1))
            {
                if (!PropertiesMatch(expected, GetProperties(ruleSet)))
                    return null;
            }

            var probe = new DefaultPlotStyle();
            if (!TryApplyProperties(probe, expected))
                return null;
            return probe;
        }

        /// <summary>
        /// Applies every property onto <paramref name="target"/> and returns true, or returns false
        /// without changing <paramref name="target"/> when any property cannot be mapped.
        /// </summary>
        public static bool TryApplyProperties(PlotStyle target, IReadOnlyList<PropertyEntry> properties)
        {
            // The dry run on a throwaway probe finds any unmappable name before target is touched.
            // A value that Convert cannot handle also throws during this pass, so target is still
            // unchanged in that case.
            var probe = new DefaultPlotStyle();
            if (properties.Any(p => !ApplyStyleProperty(probe, p.name, p.value)))
                return false;

            foreach (var p in properties)
                ApplyStyleProperty(target, p.name, p.value);

            return true;
        }

        /// <summary>
        /// A rule with zero actions or several actions yields null, which PropertiesMatch treats as
        /// a mismatch and TryCreatePlotStyle treats as failure.
        /// </summary>
        private static List<PropertyEntry> GetProperties(ChartRule ruleSet)
        {
            if (ruleSet.actions.Count != 1)
                return null;
            return ruleSet.actions[0].properties;
        }

        /// <summary>
        /// Entries are compared by position using object.Equals, so the same properties in another
        /// order, or a boxed 2 compared with 2.0, count as different.
        /// </summary>
        private static bool PropertiesMatch(List<PropertyEntry> expected, List<PropertyEntry> actual)
        {
            return actual != null
                && expected.Count == actual.Count
                && expected.Zip(actual, (l, r) => l.name == r.name && Equals(l.value, r.value)).All(same => same);
        }

        /// <summary>
        /// Accepted names are "style.symbolSize", "style.symbolShape", "style.&lt;key&gt;" for the
        /// plot style's own options, and "style.symbolStyle.&lt;key&gt;",
        /// "style.lineStyle.&lt;key&gt;" or "style.backgroundStyle.&lt;key&gt;"; any deeper or
        /// other name returns false.
        /// </summary>
        internal static bool ApplyStyleProperty(PlotStyle target, string name, object value)
        {
            if (!name.StartsWith(StylePrefix, StringComparison.Ordinal))
                return false;

            var rest = name.AsSpan(StylePrefix.Length);
            var dot = rest.IndexOf('.');
            if (dot < 0)
            {
                if (rest.SequenceEqual("symbolSize".AsSpan()))
                {
                    target.symbolSize = Convert.ToDouble(value, CultureInfo.InvariantCulture);
                    return true;
                }
                if (rest.SequenceEqual("symbolShape".AsSpan()))
                {
                    target.symbolShape = Convert.ToString(value, CultureInfo.InvariantCulture);
                    return true;
                }
                return ApplyStyleOptionProperty(target, rest, value);
            }

            // For "style.lineStyle.strokeWidth", rest is "lineStyle.strokeWidth", dot is 9,
            // section is "lineStyle" and subKey is "strokeWidth".
            var subKey = rest.Slice(dot + 1);
            if (subKey.IndexOf('.') >= 0)
                return false;

            var section = rest.Slice(0, dot);
            if (section.SequenceEqual("symbolStyle".AsSpan()))
                return ApplyStyleOptionProperty(target.symbolStyle ?? (target.symbolStyle = new StyleOptions()), subKey, value);
            if (section.SequenceEqual("lineStyle".AsSpan()))
                return ApplyStyleOptionProperty(target.lineStyle ?? (target.lineStyle = new StyleOptions()), subKey, value);
            if (section.SequenceEqual("backgroundStyle".AsSpan()))
                return ApplyStyleOptionProperty(target.backgroundStyle ?? (target.backgroundStyle = new StyleOptions()), subKey, value);
            return false;
        }

        /// <summary>
        /// Numeric keys are converted with the invariant culture, so a string "1.5" reads as 1.5.
        /// Fill and stroke need string values, which are wrapped as color options; any other value
        /// type, or any other key, returns false.
        /// </summary>
        private static bool ApplyStyleOptionProperty(LineStyleOptions target, ReadOnlySpan<char> name, object value)
        {
            if (name.SequenceEqual("fillOpacity".AsSpan()))
            {
                target.fillOpacity = Convert.ToDouble(value, CultureInfo.InvariantCulture);
                return true;
            }
            if (name.SequenceEqual("strokeOpacity".AsSpan()))
            {
                target.strokeOpacity = Convert.ToDouble(value, CultureInfo.InvariantCulture);
                return true;
            }
            if (name.SequenceEqual("strokeWidth".AsSpan()))
            {
                target.strokeWidth = Convert.ToDouble(value, CultureInfo.InvariantCulture);
                return true;
            }
            if (name.SequenceEqual("strokeDasharray".AsSpan()))
            {
                target.strokeDasharray = Convert.ToString(value, CultureInfo.InvariantCulture);
                return true;
            }
            if (name.SequenceEqual("fill".AsSpan()))
            {
                if (value is string fillColor)
                {
                    target.fill = new ColorOption { color = fillColor };
                    return true;
                }
                return false;
            }
            if (name.SequenceEqual("stroke".AsSpan()))
            {
                if (value is string strokeColor)
                {
                    target.stroke = new ColorOption { color = strokeColor };
                    return true;
                }
                return false;
            }
            return false;
        }
    }
}
