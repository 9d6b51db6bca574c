/*
 * Turns a chart label template with {key} or {key:format} placeholders into one report expression.
 * ConvertEncodingTemplates splits the template into pieces. It sends each key through
 * ConvertEncodingtElements to get an (expression, format) pair and turns the literal text and line
 * breaks into quoted strings and Chr(10) with AddToElements. It then joins everything with " & ",
 * wrapping formatted parts in Format(). Some keys resolve to the placeholder words xField.* or
 * valueField.*. ConvertFieldValueTemplates must run on that output afterwards to put in the
 * series' value expressions.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;
using System.Text;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.Enterprise.Data.Expressions;
using System.Drawing;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartTemplateConverter
    {
        /// <summary>
        /// Example: "Total: {valueField.value:C}\n" yields "\"Total: \" &amp;
        /// Format(valueField.value, \"C\") &amp; Chr(10)". A null or empty template returns an
        /// empty string and leaves fieldNameOnly empty.
        /// </summary>
        public static string ConvertEncodingTemplates(string expr, ChartSeries5 encoding, Plot plot, out string fieldNameOnly)
        {
            fieldNameOnly = string.Empty;
            if (!string.IsNullOrEmpty(expr))
            {
                // Splitting on '{' leaves each piece as "key}trailing text" or, for the first
                // piece, plain text before any brace.
                var encodingElements = expr.Split('{').Where(c => !string.IsNullOrEmpty(c));
                // True when the template has more than one piece, so plain text in a braced
                // template is quoted. A template with no '{' at all is kept unquoted, as a raw
                // expression.
                var lastElement = encodingElements.Count() > 1;
                var elements = new List<Tuple<string, string>>();
                foreach (var encodingElement in encodingElements)
                {
                    // A '}' at index 0, as in "{}", does not count as a placeholder, so that piece
                    // is handled as plain text.
                    if (encodingElement.IndexOf('}') > 0)
                    {
                        var parts = encodingElement.Split('}').Where(v => !string.IsNullOrEmpty(v)).ToArray();
                        // Only the first ':' separates the key from the format, so a format may
                        // itself contain ':'. A key followed by a bare ':' gets an empty format.
                        if (parts[0].IndexOf(':') > 0)
                        {
                            var formatInteger = parts[0].Split(new[] { ':' }, 2).Select(i => i.Trim()).ToArray();
                            elements.Add(ConvertEncodingtElements(formatInteger[0], encoding, plot, formatInteger[1]));
                        }
                        else
                        {
                            elements.Add(ConvertEncodingtElements(parts[0], encoding, plot));
                        }

                        // Text after the closing brace is always literal, so it is quoted no
                        // matter what lastElement holds.
                        if (parts.Length > 1)
                        {
                            AddToElements(elements, parts[1], true);
                        }
                    }
                    else
                    {
                        // No closing brace: the whole piece is text, quoted only when the template
                        // has several pieces.
                        AddToElements(elements, encodingElement, lastElement);
                    }
                }

                // Keys that resolve to a null or empty expression, such as a category key on a
                // plot without category groupings, are dropped here.
                elements = elements.Where(e => !string.IsNullOrEmpty(e.Item1)).ToList();
                // Item2 holds the format string, so this collects the distinct non-empty formats.
                var fieldNames = elements.Where(e => !string.IsNullOrEmpty(e.Item2)).Select(e => e.Item2).Distinct().ToArray();
                // With exactly one element and one format, the expression is returned bare and the
                // format goes out through fieldNameOnly. For example, "{valueField.value:N2}"
                // returns "valueField.value" with fieldNameOnly "N2".
                if (elements.Count == 1 && fieldNames.Length == 1)
                {
                    fieldNameOnly = fieldNames[0];
                    return string.Join(" & ", elements.Select(e => e.Item1));
                }

                // Parts with a format become Format(expr, "fmt"). Quoted text and Chr(10) have
                // empty formats and pass through unchanged.
                return string.Join(" & ", elements.Select(e => ConvertFormat(e.Item1, e.Item2)));
            }

            return string.Empty;
        }

        /// <summary>
        /// Second pass over ConvertEncodingTemplates output: it replaces the placeholder words with
        /// the series' value expressions and their ".Name" forms.
        /// </summary>
        public static string ConvertFieldValueTemplates(string expr, DataSeries seriesType, Plot plot)
        {
            var fieldValueTemplates = expr;
            if (!string.IsNullOrEmpty(fieldValueTemplates))
            {
                // XY plots read the y value from Values[1] and x from Values[0], so the series
                // needs at least two values here.
                if (plot.IsXYType())
                {
                    ExpressionInfo valueField = seriesType.Values[1].Value;
                    ExpressionInfo xField = seriesType.Values[0].Value;
                    fieldValueTemplates = fieldValueTemplates.Replace("valueField.name", AddLoopVariableNameToField((string)valueField)).Replace("valueField.value", valueField.Expression);
                    fieldValueTemplates = fieldValueTemplates.Replace("xField.name", AddLoopVariableNameToField((string)xField)).Replace("xField.value", xField.Expression);
                }

                // All value expressions joined with a comma literal. For example, Fields!A.Value
                // and Fields!B.Value become Fields!A.Value & "," & Fields!B.Value. On XY plots the
                // valueField words are already replaced, so this second replacement finds nothing.
                var value = string.Join(" & \",\" & ", seriesType.Values.Select(t => t.Value.Expression));
                return fieldValueTemplates.Replace("valueField.name", AddLoopVariableNameToField(value)).Replace("valueField.value", value);
            }

            return string.Empty;
        }

        /// <summary>
        /// Maps one placeholder key to an (expression, format) pair. For ".name" keys the format is
        /// empty, except colorField.name and shapeField.name in SeriesGroups mode. Category keys
        /// use the first group expression of the last category grouping. Detail keys use the first
        /// series grouping.
        /// </summary>
        private static Tuple<string, string> ConvertEncodingtElements(string key, ChartSeries5 encoding, Plot plot, string formatString = null)
        {
            switch (key)
            {
                case "xField.name":
                    // Line-like plots with no category grouping have no x category. XY plots keep
                    // the x placeholder, others let the value placeholder stand in for x;
                    // ConvertFieldValueTemplates resolves either later.
                    if (plot.Type == PlotType.Line || plot.Type == PlotType.Scatter || plot.Type == PlotType.Bubble || plot.Type == PlotType.RadarBubble || plot.Type == PlotType.RadarScatter || plot.Type == PlotType.RadarLine)
                    {
                        if (plot.CategoryGroupings.Count == 0)
                        {
                            if (plot.IsXYType())
                                return new Tuple<string, string>("xField.name", string.Empty);
                            return new Tuple<string, string>("valueField.name", string.Empty);
                        }
                    }

                    // With category groupings, or on other plot types, the x name comes from the
                    // last category grouping, empty if there is none.
                    return new Tuple<string, string>(AddLoopVariableNameToField(plot.CategoryGroupings.LastOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression), string.Empty);
                case "xField.value":
                    // Unlike xField.name, XY plots keep the x placeholder here even when category
                    // groupings exist.
                    if (plot.Type == PlotType.Line || plot.Type == PlotType.Scatter || plot.Type == PlotType.Bubble || plot.Type == PlotType.RadarBubble || plot.Type == PlotType.RadarScatter || plot.Type == PlotType.RadarLine)
                    {
                        if (plot.IsXYType())
                            return new Tuple<string, string>("xField.value", formatString);
                        if (plot.CategoryGroupings.Count == 0)
                        {
                            return new Tuple<string, string>("valueField.value", formatString);
                        }
                    }

                    return new Tuple<string, string>(plot.CategoryGroupings.LastOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression, formatString);
                case "valueField.name":
                    return new Tuple<string, string>("valueField.name", string.Empty);
                case "valueField.value":
                    return new Tuple<string, string>("valueField.value", formatString);
                case "categoryField.name":
                    return new Tuple<string, string>(AddLoopVariableNameToField(plot.CategoryGroupings.LastOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression), string.Empty);
                case "categoryField.value":
                    return new Tuple<string, string>(plot.CategoryGroupings.LastOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression, formatString);
                case "detailField.name":
                    return new Tuple<string, string>(AddLoopVariableNameToField(plot.SeriesGroupings.FirstOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression), string.Empty);
                case "detailFields.name":
                    return new Tuple<string, string>(AddLoopVariableNameToField(plot.SeriesGroupings.FirstOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression), string.Empty);
                case "detailFields.value":
                    return new Tuple<string, string>(plot.SeriesGroupings.FirstOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression, formatString);
                case "detailField.value":
                    return new Tuple<string, string>(plot.SeriesGroupings.FirstOrDefault()?.Grouping?.GroupExpressions?.FirstOrDefault()?.Expression, formatString);
                case "colorField.name":
                    // In SeriesGroups mode the name and value come from the first item of the
                    // encoding's color field, not from the plot's ColorSeries, so that field needs
                    // at least one item.
                    if (plot.ColorSeries.Mode == LegendMode.SeriesGroups)
                    {
                        return new Tuple<string, string>(AddLoopVariableNameToField((string)encoding.Encodings.Color.Field.Items.FirstOrDefault().Value), formatString);
                    }

                    return new Tuple<string, string>(AddLoopVariableNameToField(plot.ColorSeries.Field?.Expression), string.Empty);
                case "colorField.value":
                    if (plot.ColorSeries.Mode == LegendMode.SeriesGroups)
                    {
                        return new Tuple<string, string>(AggregateExpressionConverter.Convert(encoding.Encodings.Color.Field.Items.FirstOrDefault().Value, encoding.Encodings.Color.Aggregate, null).Expression, formatString);
                    }

                    return new Tuple<string, string>(plot.ColorSeries.Field?.Expression, formatString);
                case "sizeField.name":
                    return new Tuple<string, string>(AddLoopVariableNameToField(plot.SizeSeries.Field?.Expression), string.Empty);
                case "sizeField.value":
                    return new Tuple<string, string>(plot.SizeSeries.Field?.Expression, formatString);
                case "shapeField.name":
                    if (plot.ShapeSeries.Mode == LegendMode.SeriesGroups)
                    {
                        return new Tuple<string, string>(AddLoopVariableNameToField((string)encoding.Encodings.Shape.Field.Items.FirstOrDefault().Value), formatString);
                    }

                    return new Tuple<string, string>(AddLoopVariableNameToField(plot.ShapeSeries.Field?.Expression), string.Empty);
                case "shapeField.value":
                    if (plot.ShapeSeries.Mode == LegendMode.SeriesGroups)
                    {
                        return new Tuple<string, string>(AggregateExpressionConverter.Convert(encoding.Encodings.Shape.Field.Items.FirstOrDefault().Value, encoding.Encodings.Shape.Aggregate, null).Expression, formatString);
                    }

                    return new Tuple<string, string>(plot.ShapeSeries.Field?.Expression, formatString);
                // Share of the category total: the first value field is aggregated once with no
                // scope and once scoped to the first category grouping's name, or to the plot name
                // when that is empty. An aggregate of None is treated as Sum.
                case "PercentageCategory":
                    var valueItems = (encoding.Encodings.Values.FirstOrDefault()?.Field as SimpleField)?.Items.FirstOrDefault()?.Value;
                    if (valueItems == null)
                        valueItems = ExpressionInfo.EmptyString;
                    var aggregate = encoding.Encodings.Values.FirstOrDefault().Aggregate;
                    var nameprefix = plot.CategoryGroupings.FirstOrDefault()?.Grouping.Name;
                    aggregate = aggregate == AggregateType.None ? AggregateType.Sum : aggregate;
                    nameprefix = string.IsNullOrEmpty(nameprefix) ? plot.Name : nameprefix;
                    var numerator = AggregateExpressionConverter.Convert(valueItems, aggregate, null);
                    var denominator = AggregateExpressionConverter.Convert(valueItems, aggregate, nameprefix);
                    return new Tuple<string, string>($"{numerator.Expression}/{denominator.Expression}", formatString);
                // Same ratio as above, but the denominator is scoped to the first series
                // grouping's name, with no fallback to the plot name.
                case "PercentageDetail":
                    var valueItems1 = (encoding.Encodings.Values.FirstOrDefault()?.Field as SimpleField)?.Items.FirstOrDefault()?.Value;
                    if (valueItems1 == null)
                        valueItems1 = ExpressionInfo.EmptyString;
                    var nameprefix2 = plot.SeriesGroupings.FirstOrDefault()?.Grouping.Name;
                    var aggregate1 = encoding.Encodings.Values.FirstOrDefault().Aggregate;
                    aggregate1 = aggregate1 == AggregateType.None ? AggregateType.Sum : aggregate1;
                    var numerator1 = AggregateExpressionConverter.Convert(valueItems1, aggregate1, null);
                    var denominator1 = AggregateExpressionConverter.Convert(valueItems1, aggregate1, nameprefix2);
                    return new Tuple<string, string>($"{numerator1.Expression}/{denominator1.Expression}", formatString);
                // Other keys are matched against the caption of each text encoding's first field
                // item. If none matches, the key is kept as is, with no format.
                default:
                    var textChannel = encoding.Encodings.Texts.FirstOrDefault(item => item.Field.Items.FirstOrDefault()?.Caption == key);
                    if (textChannel != null)
                    {
                        return new Tuple<string, string>(AggregateExpressionConverter.Convert(textChannel.Field.Items.FirstOrDefault()?.Value, textChannel.Aggregate, null).Expression, formatString);
                    }

                    return new Tuple<string, string>(key, string.Empty);
            }
        }

        /// <summary>
        /// Reduces a field expression to its field-name expression. For example,
        /// "=Fields!Sales.Value" becomes "Fields!Sales.Name". A null or empty name gives an empty
        /// string, and text without "Fields!" is returned unchanged.
        /// </summary>
        private static string AddLoopVariableNameToField(string name)
        {
            if (string.IsNullOrEmpty(name))
            {
                return string.Empty;
            }

            if (name.Contains("Fields!"))
            {
                var value = name.Substring(name.IndexOf("Fields!") + 7);
                return $"Fields!{value.Split('.')[0]}.Name";
            }

            return name;
        }

        /// <summary>
        /// A null or empty name yields an empty string even when a format is given.
        /// </summary>
        private static string ConvertFormat(string name, string format)
        {
            if (string.IsNullOrEmpty(name))
            {
                return string.Empty;
            }

            if (!string.IsNullOrEmpty(format))
            {
                name = $"Format({name}, \"{format}\")";
            }

            return name;
        }

        /// <summary>
        /// Each non-empty line is added quoted and followed by Chr(10). An empty last piece, left
        /// by a trailing line break, is skipped. Text with no line break is quoted only when
        /// lastElement is true.
        /// </summary>
        private static void AddToElements(List<Tuple<string, string>> elements, string value, bool lastElement)
        {
            if (value.Contains("\r\n") || value.Contains("\n"))
            {
                var values = value.Split(new[] { "\r\n", "\n" }, StringSplitOptions.None);
                for (int i = 0; i < values.Length; i++)
                {
                    if (i == values.Length - 1 && string.IsNullOrEmpty(values[i]))
                    {
                        continue;
                    }

                    if (!string.IsNullOrEmpty(values[i]))
                    {
                        elements.Add(new Tuple<string, string>('"' + values[i] + '"', string.Empty));
                    }

                    elements.Add(new Tuple<string, string>("Chr(10)", string.Empty));
                }

                // When the text does not end with a line break, the Chr(10) added after its last
                // line is removed. For example, "a\nb" gives "a", Chr(10), "b", while "a\n" keeps
                // its final Chr(10).
                if (!value.EndsWith("\r\n") && !value.EndsWith("\n"))
                {
                    elements.RemoveAt(elements.Count - 1);
                }
            }
            else
            {
                elements.Add(lastElement ? new Tuple<string, string>('"' + value + '"', string.Empty) : new Tuple<string, string>(value, string.Empty));
            }
        }
    }
}
