/*
 * Helpers used when building chart report items. They cover name templates for generated groups,
 * copying text styling between styles, and stripping names down to letters and digits. They also
 * read the palette id and name out of custom XML as custom properties, and turn expressions
 * written in bracket shorthand into empty expressions.
 */
using System;
using System.Linq;
using System.Text.RegularExpressions;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Extensibility;
using GrapeCity.ActiveReports.PageReportModel;
using CustomPropertyDefinition = GrapeCity.ActiveReports.PageReportModel.CustomPropertyDefinition;
using CustomPropertyDefinitionCollection = GrapeCity.ActiveReports.PageReportModel.CustomPropertyDefinitionCollection;
using GrapeCity.Enterprise.Data.Expressions;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class ChartUtilities
    {
        /// <summary>
        /// Format templates: GroupNameTemplate with "Chart1" and "Series" gives
        /// "Chart1_Series_Group", and CategoryNameTemplate with "Chart1" and 0 gives
        /// "Chart1_CategoryGroup0". SeriesNameTemplate takes only the chart name and always ends in
        /// 0.
        /// </summary>
        public const string GroupNameTemplate = "{0}_{1}_Group";
        public const string CategoryNameTemplate = "{0}_CategoryGroup{1}";
        public const string SeriesNameTemplate = "{0}_SeriesGroup0";

        /// <summary>
        /// The palette id and name read from the custom XML are stored under the CustomPalette
        /// names.
        /// </summary>
        private const string CustomPaletteId = "CustomPaletteId";
        private const string PaletteId = "PaletteId";
        private const string CustomPaletteName = "CustomPaletteName";
        private const string PaletteName = "PaletteName";
        /// <summary>
        /// Non-greedy and without single-line mode, so it captures the first element on one line.
        /// The tag must have no attributes.
        /// </summary>
        private const string XmlElementPattern = "<{0}>(.*?)</{0}>";

        /// <summary>
        /// Copies only text-related properties; borders, background and padding of st are left
        /// unchanged.
        /// </summary>
        public static void CopyTextStyle(Style st, Style source)
        {
            st.Color = source.Color;
            st.FontFamily = source.FontFamily;
            st.FontSize = source.FontSize;
            st.FontStyle = source.FontStyle;
            st.FontWeight = source.FontWeight;
            st.TextAlign = source.TextAlign;
            st.TextDecoration = source.TextDecoration;
            st.TextIndent = source.TextIndent;
            st.TextJustify = source.TextJustify;
        }

        /// <summary>
        /// For example, "Sales Chart #1" becomes "SalesChart1". A null string throws, because Where
        /// rejects a null source.
        /// </summary>
        public static string GetValidName(string str)
        {
            return new String(str.Where(Char.IsLetterOrDigit).ToArray());
        }

        /// <summary>
        /// Yields zero, one or two properties, with the palette id before the palette name. A
        /// missing or empty element is skipped rather than added as empty.
        /// </summary>
        public static CustomPropertyDefinitionCollection ConvertCustomWithPaletteToCustomProperties(Custom custom)
        {
            if (custom is null || string.IsNullOrEmpty(custom.InnerXML))
            {
                return new CustomPropertyDefinitionCollection();
            }

            var customPropertyDefinitionCollection = new CustomPropertyDefinitionCollection();
            var value = GetXmlElementValue(custom.InnerXML, PaletteId);

            if (!string.IsNullOrEmpty(value))
            {
                customPropertyDefinitionCollection.Add(new CustomPropertyDefinition(CustomPaletteId, (ExpressionInfo) value));
            }

            var value1 = GetXmlElementValue(custom.InnerXML, PaletteName);

            if (!string.IsNullOrEmpty(value1))
            {
                customPropertyDefinitionCollection.Add(new CustomPropertyDefinition(CustomPaletteName, (ExpressionInfo) value1));
            }

            return customPropertyDefinitionCollection;
        }

        /// <summary>
        /// The element name is placed into the pattern without escaping; PaletteId and PaletteName
        /// contain no regex metacharacters. No match returns an empty string, which callers treat
        /// as absent.
        /// </summary>
        private static string GetXmlElementValue(string xmlText, string elementName)
        {
            var match = Regex.Match(xmlText, string.Format(XmlElementPattern, elementName));

            if (!match.Success || match.Groups.Count <= 1)
            {
                return string.Empty;
            }

            return match.Groups[1].Value;
        }

        /// <summary>
        /// Check expression info on shortened syntax and return empty exprtessiom info if true.
        /// </summary>
        /// <param name="expressionInfo"></param>
        /// <returns></returns>
        public static ExpressionInfo CheckShortenedText(ExpressionInfo expressionInfo)
        {
            // A null expression becomes the empty expression. Text beginning with "=" that
            // contains a bracket shorthand such as "=[Sales]", "=[@Year]" or "=[&PageNumber]" is
            // also emptied. Everything else is rebuilt from its text.
            if (expressionInfo == null)
                return ExpressionInfo.EmptyString;

            var text = expressionInfo.ToString();

            //Check on shortened syntax
            if (text.StartsWith("="))
            {
                //Check shortened fields
                if (_shortenedFieldsRegularExpression.Match(text).Success)
                    return ExpressionInfo.EmptyString;

                //Check shortened parameters
                if (_shortenedParametersRegularExpression.Match(text).Success)
                    return ExpressionInfo.EmptyString;

                //Check shortened globals
                if (_shortenedGlobalsRegularExpression.Match(text).Success)
                    return ExpressionInfo.EmptyString;
            }

            return ExpressionInfo.FromString(text);
        }

        #region '_shortenedXXXRegularExpression' Fields
        /// <summary>
        /// Fields: a bracket not preceded by a backslash, whose first character is not @ or &amp;.
        /// Backslash-escaped characters, including \], may appear inside.
        /// </summary>
        private static readonly Regex _shortenedFieldsRegularExpression = new Regex(@"((?<!\\)\[(?<Field>(?![@&])([\\].|[^\]])+)\])+", RegexOptions.IgnoreCase | RegexOptions.ExplicitCapture | RegexOptions.Compiled | RegexOptions.CultureInvariant);
        private static readonly Regex _shortenedParametersRegularExpression = new Regex(@"(\[@(?<Field>([\\].|[^\]])+)\])+", RegexOptions.IgnoreCase | RegexOptions.ExplicitCapture | RegexOptions.Compiled | RegexOptions.CultureInvariant);
        /// <summary>
        /// Globals: [&amp;name], where the name holds only word characters and spaces.
        /// </summary>
        private static readonly Regex _shortenedGlobalsRegularExpression = new Regex(@"(\[&(?<Field>[\w ]+)\])+", RegexOptions.IgnoreCase | RegexOptions.ExplicitCapture | RegexOptions.Compiled | RegexOptions.CultureInvariant);
        #endregion

    }

}
