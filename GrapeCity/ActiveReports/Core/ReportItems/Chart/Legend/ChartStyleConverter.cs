/*
 * Turns chart option objects (style, text style, marker and colour options) into the chart's
 * IStyle2 style and IColor values, and also holds small helpers for colour strings and date
 * comparison. The _apply methods copy only the option fields that are set, so several options can
 * be layered onto one target, while the _copy methods assign every field, including nulls. Every
 * colour goes through _colorFromOption, which hands off to the solid, pattern, linear-gradient or
 * radial-gradient builder. Gradient stops without an offset get one from _createColorStops, which
 * works out offsets between known anchor stops with _interpolateColorStops. No state is shared
 * between calls.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Holds only static methods and no fields, so calls can be made in any order.
    /// </summary>
    internal class ChartStyleConverter
    {
        /// <summary>
        /// Trims the input first, returns one looked-up resource string unchanged when the trimmed
        /// text equals it, and otherwise asks ColorBuilder to format the colour with no opacity
        /// override.
        /// </summary>
        public static string _toStringColorFromString(string color)
        {
            color = StringUtil.Trim(color);
            // The comparison uses the trimmed value, so padded input that matches the special
            // string still takes this short path and comes back without padding.
            if (color == ResourceStrings.LookupString("", 62624))
                return ResourceStrings.LookupString("", 62624);
            return ColorBuilder._toStringColor(color, default(double?));
        }

        /// <summary>
        /// Compares a data value with a configured value using the shared data-value equality
        /// comparer, after first converting the configured value to a date when needed.
        /// </summary>
        public static bool _isDataEqualsConfigData(ChartValue data, ChartValue configData)
        {
            // The null check comes first, so IsDateValue is never given a null data value. Only
            // when data is a date and configData passes IsEmptyType is configData turned into text
            // and parsed as a date. If parsing fails, _parseDate returns null, and FromObject
            // receives that null.
            if ((data != null) && ValueConverter2.IsDateValue(data) && ValueConverter2.IsEmptyType(configData))
            {
                configData = ValueConverter2.FromObject(_parseDate(DataValueConverter._toString(configData)));
            }
            return DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(data, configData);
        }

        /// <summary>
        /// A non-null option yields the result of the strokeDasharray null test only when the other
        /// five fields are all unset. If any of them is set, the result is the embedded constant
        /// comparison below, as it also is for a null option.
        /// </summary>
        public static bool _isEmtpyStyleOption(StyleOption option)
        {
            if (option == null)
                return EmbeddedArrays.GetInt(1) != 0;
            if (!option.fillOpacity.HasValue && option.Fill == null && !option.strokeOpacity.HasValue && option.stroke == null && !option.strokeWidth.HasValue)
                return option.strokeDasharray == null;
            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// Overlay semantics: each non-null option property overwrites the matching target
        /// property, and null properties leave the target's current value in place. The colour goes
        /// to textFill as given, without passing through _colorFromOption.
        /// </summary>
        public static void _applyTextStyleOption(IStyle2 target, TextStyleOption option)
        {
            if (option == null)
                return;
            if (option.fontFamily != null)
            {
                target.fontFamily = option.fontFamily;
            }

            if (option.fontSize != null)
            {
                target.fontSize = option.fontSize;
            }

            if (option.fontWeight != null)
            {
                target.fontWeight = option.fontWeight;
            }

            if (option.fontStyle != null)
            {
                // A fontStyle that cannot be mapped falls back to the enum value cast from the
                // embedded constant, so the target always receives a non-null enum.
                target.fontStyle = EnumHelper._toNonNullEnum(option.fontStyle, (GrapeCity.DataVisualization.Chart.FontStyle)EmbeddedArrays.GetInt(0));
            }

            if (option.opacity != null)
            {
                target.textOpacity = option.opacity;
            }

            if (option.color != null)
            {
                target.textFill = option.color;
            }

            // The three decoration flags are checked one by one, so a decoration that sets only
            // underline keeps the target's existing overline and line-through values.
            if (option.textDecoration != null)
            {
                if (option.textDecoration.overline != null)
                {
                    target.textOverline = option.textDecoration.overline;
                }

                if (option.textDecoration.lineThrough != null)
                {
                    target.textLineThrough = option.textDecoration.lineThrough;
                }

                if (option.textDecoration.underline != null)
                {
                    target.textUnderline = option.textDecoration.underline;
                }
            }

            if (option.writingMode != null)
            {
                target.textWritingMode = option.writingMode;
            }
        }

        /// <summary>
        /// Fill and stroke go through _colorFromOption, so a non-null colour option of a type it
        /// does not recognise still sets the target's colour to null.
        /// </summary>
        public static void _applyDataPointStyleOption(IStyle2 target, IMarkerStyle option)
        {
            if (option == null)
                return;
            if (option.fill != null)
            {
                target.fill = _colorFromOption(option.fill);
            }

            if (option.fillOpacity != null)
            {
                target.fillOpacity = option.fillOpacity;
            }

            if (option.stroke != null)
            {
                target.stroke = _colorFromOption(option.stroke);
            }

            if (option.strokeOpacity != null)
            {
                target.strokeOpacity = option.strokeOpacity;
            }

            if (option.strokeWidth != null)
            {
                target.strokeWidth = option.strokeWidth;
            }

            if (option.strokeDasharray != null)
            {
                target.strokeDasharray = option.strokeDasharray;
            }
        }

        /// <summary>
        /// Does the same field-by-field overlay as _applyStyleOption, but reads from the marker's
        /// symbolStyle. It does nothing when either the marker or its symbol style is null.
        /// </summary>
        public static void _applyDataPointSymbolStyleOption(IStyle2 target, IMarkerStyle option)
        {
            if (option == null || option.symbolStyle == null)
                return;
            StyleOption symbolStyle = option.symbolStyle;
            if (symbolStyle.Fill != null)
            {
                target.fill = _colorFromOption(symbolStyle.Fill);
            }

            if (symbolStyle.fillOpacity != null)
            {
                target.fillOpacity = symbolStyle.fillOpacity;
            }

            if (symbolStyle.stroke != null)
            {
                target.stroke = _colorFromOption(symbolStyle.stroke);
            }

            if (symbolStyle.strokeOpacity != null)
            {
                target.strokeOpacity = symbolStyle.strokeOpacity;
            }

            if (symbolStyle.strokeWidth != null)
            {
                target.strokeWidth = symbolStyle.strokeWidth;
            }

            if (symbolStyle.strokeDasharray != null)
            {
                target.strokeDasharray = symbolStyle.strokeDasharray;
            }
        }

        /// <summary>
        /// Only the stroke-related fields of the line style reach the target, because the delegate
        /// ignores the fill fields.
        /// </summary>
        public static void _applyDataPointLineStyleOption(IStyle2 target, IMarkerStyle option)
        {
            if (option == null || option.lineStyle == null)
                return;
            _applyLineStyleFromStyleOption(target, option.lineStyle);
        }

        /// <summary>
        /// Applies all six fill and stroke fields, each only when set, and leaves the target
        /// unchanged for a null option.
        /// </summary>
        public static void _applyStyleOption(IStyle2 target, StyleOption option)
        {
            if (option == null)
                return;
            if (option.fillOpacity != null)
            {
                target.fillOpacity = option.fillOpacity;
            }

            if (option.Fill != null)
            {
                target.fill = _colorFromOption(option.Fill);
            }

            if (option.strokeOpacity != null)
            {
                target.strokeOpacity = option.strokeOpacity;
            }

            if (option.stroke != null)
            {
                target.stroke = _colorFromOption(option.stroke);
            }

            if (option.strokeWidth != null)
            {
                target.strokeWidth = option.strokeWidth;
            }

            if (option.strokeDasharray != null)
            {
                target.strokeDasharray = option.strokeDasharray;
            }
        }

        /// <summary>
        /// Uses the same fields and the same null checks as _applyStyleOption, so the two give the
        /// same result for the same input.
        /// </summary>
        public static void _applyDataLabelStyleFromStyleOption(IStyle2 target, StyleOption option)
        {
            if (option == null)
                return;
            if (option.fillOpacity != null)
            {
                target.fillOpacity = option.fillOpacity;
            }

            if (option.Fill != null)
            {
                target.fill = _colorFromOption(option.Fill);
            }

            if (option.strokeOpacity != null)
            {
                target.strokeOpacity = option.strokeOpacity;
            }

            if (option.stroke != null)
            {
                target.stroke = _colorFromOption(option.stroke);
            }

            if (option.strokeWidth != null)
            {
                target.strokeWidth = option.strokeWidth;
            }

            if (option.strokeDasharray != null)
            {
                target.strokeDasharray = option.strokeDasharray;
            }
        }

        /// <summary>
        /// Touches only fillOpacity and fill, so any stroke settings on the option are ignored
        /// here.
        /// </summary>
        public static void _applyFillStyleFromStyleOption(IStyle2 target, StyleOption option)
        {
            if (option == null)
                return;
            if (option.fillOpacity != null)
            {
                target.fillOpacity = option.fillOpacity;
            }

            if (option.Fill != null)
            {
                target.fill = _colorFromOption(option.Fill);
            }
        }

        /// <summary>
        /// Touches only the four stroke fields, so the target's fill is left as it was.
        /// </summary>
        public static void _applyLineStyleFromStyleOption(IStyle2 target, StyleOption option)
        {
            if (option == null)
                return;
            if (option.strokeOpacity != null)
            {
                target.strokeOpacity = option.strokeOpacity;
            }

            if (option.stroke != null)
            {
                target.stroke = _colorFromOption(option.stroke);
            }

            if (option.strokeWidth != null)
            {
                target.strokeWidth = option.strokeWidth;
            }

            if (option.strokeDasharray != null)
            {
                target.strokeDasharray = option.strokeDasharray;
            }
        }

        /// <summary>
        /// A null option leaves the stroke unchanged, but a non-null option of a type
        /// _colorFromOption does not recognise clears it.
        /// </summary>
        public static void _applyStrokeOption(IStyle2 target, IColorOption option)
        {
            if (option == null)
                return;
            target.stroke = _colorFromOption(option);
        }

        /// <summary>
        /// Follows the same rules as _applyStrokeOption, applied to the fill.
        /// </summary>
        public static void _applyFillOption(IStyle2 target, IColorOption option)
        {
            if (option == null)
                return;
            target.fill = _colorFromOption(option);
        }

        /// <summary>
        /// Background styling is delegated to _applyStyleOption only when the marker has a
        /// backgroundStyle.
        /// </summary>
        public static void _applyBackgroundStyleOption(IStyle2 target, IMarkerStyle option)
        {
            if (option.backgroundStyle != null)
            {
                _applyStyleOption(target, option.backgroundStyle);
            }
        }

        /// <summary>
        /// The type checks run in a fixed order, so an option that matches more than one check is
        /// built by the first matching branch. An unrecognised type gives null.
        /// </summary>
        public static IColor _colorFromOption(IColorOption option)
        {
            if (option == null)
                return null;
            if (option is PatternColorOption)
                return _createPatternColor(option as PatternColorOption);
            if (option is IColorFill)
                return _createSolidColor(option as IColorFill);
            if (option is LinearGradientOption)
                return _createLinearGradient(option as LinearGradientOption);
            if (option is RadialGradientOption)
                return _createRadialGradient(option as RadialGradientOption);
            return null;
        }

        /// <summary>
        /// Starts from a style built with every argument null, then sets only the fields the option
        /// provides. The pattern builder uses it for per-item styles.
        /// </summary>
        public static IStyle2 _createStyleFromOption(StyleOption option)
        {
            if (option == null)
                return null;
            double? none = default(double?);
            IStyle2 style = StyleBuilder._buildStyle(none, null, none, null, none, null, default(bool?));
            if (option.fillOpacity.HasValue)
            {
                style.fillOpacity = option.fillOpacity;
            }

            if (option.Fill != null)
            {
                style.fill = _colorFromOption(option.Fill);
            }

            if (option.strokeOpacity.HasValue)
            {
                style.strokeOpacity = option.strokeOpacity;
            }

            if (option.stroke != null)
            {
                style.stroke = _colorFromOption(option.stroke);
            }

            if (option.strokeWidth.HasValue)
            {
                style.strokeWidth = option.strokeWidth;
            }

            if (option.strokeDasharray != null)
            {
                style.strokeDasharray = option.strokeDasharray;
            }

            return style;
        }

        /// <summary>
        /// Unlike the _apply methods, assigns both fill fields even when they are null, so unset
        /// option fields clear the target's values.
        /// </summary>
        public static void _copyFillStyleFromStyleOption(IStyle2 target, StyleOption option)
        {
            if (option == null)
                return;
            target.fillOpacity = option.fillOpacity;
            target.fill = _colorFromOption(option.Fill);
        }

        /// <summary>
        /// Overwrites all four stroke fields, including with null, which resets any stroke set
        /// earlier on the target.
        /// </summary>
        public static void _copyLineStyleFromStyleOption(IStyle2 target, StyleOption option)
        {
            if (option == null)
                return;
            target.strokeOpacity = option.strokeOpacity;
            target.stroke = _colorFromOption(option.stroke);
            target.strokeWidth = option.strokeWidth;
            target.strokeDasharray = option.strokeDasharray;
        }

        /// <summary>
        /// A missing colour string gives null rather than a default colour, which leaves the
        /// caller's fill or stroke empty.
        /// </summary>
        private static ISolidColor _createSolidColor(IColorFill option)
        {
            if (option.color == null)
                return null;
            return new ChartColor(option.color);
        }

        /// <summary>
        /// An absent angle is replaced by an embedded default before the gradient is built from
        /// degrees.
        /// </summary>
        private static ILinearGradient _createLinearGradient(LinearGradientOption option)
        {
            return LinearGradient._fromDegree(HashHelper._toNonNullNumber(option.angle, EmbeddedArrays.GetDouble(19)), _createColorStops(option.colorStops));
        }

        /// <summary>
        /// The same centre and radius are passed for both circles, so the gradient is drawn from
        /// concentric circles of equal size.
        /// </summary>
        private static IRadialGradient _createRadialGradient(RadialGradientOption option)
        {
            IPoint2 center = _getGradientCenter(option.position);
            double radius = _getGradientRadius(option.extentKeyword, center);
            return new RadialGradient(center, radius, center, radius, _createColorStops(option.colorStops));
        }

        /// <summary>
        /// Both coordinates start at an embedded default. The first position entry can change x and
        /// the second can change y, and any entries after those two are ignored.
        /// </summary>
        private static IPoint2 _getGradientCenter(List<IGradientPosition> positions)
        {
            IPoint2 center = GeometryFactory.buildPoint(EmbeddedArrays.GetDouble(27), EmbeddedArrays.GetDouble(27));
            if (positions == null || positions.Count <= EmbeddedArrays.GetInt(0))
                return center;
            GrapeCity.DataVisualization.Options.GradientPositionKeyword keyword = ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(0)).keyword;
            // For one keyword the offset is measured from the far edge, so it is subtracted from
            // the embedded constant. For the other it is used as given, and any other keyword
            // keeps the default x.
            if ((int)keyword == EmbeddedArrays.GetInt(2))
            {
                center.x = EmbeddedArrays.GetDouble(1) - ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(0)).offset;
            }
            else if ((int)keyword == EmbeddedArrays.GetInt(1))
            {
                center.x = ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(0)).offset;
            }

            // A list with only one entry keeps the default y.
            if (positions.Count <= EmbeddedArrays.GetInt(1))
                return center;
            keyword = ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(1)).keyword;
            // The y axis mirrors the x logic: one keyword uses the offset directly and the other
            // subtracts it from the embedded constant.
            if ((int)keyword == EmbeddedArrays.GetInt(14))
            {
                center.y = ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(1)).offset;
            }
            else if ((int)keyword == EmbeddedArrays.GetInt(19))
            {
                center.y = EmbeddedArrays.GetDouble(1) - ArrayExtensions.Get(positions, EmbeddedArrays.GetInt(1)).offset;
            }

            return center;
        }

        /// <summary>
        /// dx and dy combine each centre coordinate with its mirrored distance through
        /// MathHelper.huy, and the extent keyword picks how they become the radius.
        /// </summary>
        private static double _getGradientRadius(GrapeCity.DataVisualization.Options.GradientExtentKeyword extent, IPoint2 center)
        {
            double dx = MathHelper.huy(center.x, EmbeddedArrays.GetDouble(1) - center.x);
            double dy = MathHelper.huy(center.y, EmbeddedArrays.GetDouble(1) - center.y);
            switch (extent)
            {
                case GrapeCity.DataVisualization.Options.GradientExtentKeyword.ClosestSide:
                    {
                        return MathHelper.huy(dx, dy);
                    }

                case GrapeCity.DataVisualization.Options.GradientExtentKeyword.ClosestCorner:
                    {
                        // Corner extents use the Euclidean length of the two distances, while side
                        // extents combine them without a square root.
                        return MathHelper.sqrt(dx * dx + dy * dy);
                    }

                case GrapeCity.DataVisualization.Options.GradientExtentKeyword.FarthestSide:
                    {
                        return MathHelper.huv(EmbeddedArrays.GetDouble(1) - dx, EmbeddedArrays.GetDouble(1) - dy);
                    }

                case GrapeCity.DataVisualization.Options.GradientExtentKeyword.FarthestCorner:
                    {
                        // Uses the same Euclidean form as ClosestCorner, applied to each distance
                        // subtracted from the embedded constant.
                        return MathHelper.sqrt((EmbeddedArrays.GetDouble(1) - dx) * (EmbeddedArrays.GetDouble(1) - dx) + (EmbeddedArrays.GetDouble(1) - dy) * (EmbeddedArrays.GetDouble(1) - dy));
                    }
            }

            // An extent value not handled by the switch falls back to an embedded default radius.
            return EmbeddedArrays.GetDouble(27);
        }

        /// <summary>
        /// Builds a pattern fill from a base colour and a list of styled content items, one per
        /// non-empty pattern entry.
        /// </summary>
        private static IPatternColor _createPatternColor(PatternColorOption option)
        {
            IColor color;
            // Without a colour, a ChartColor made from a resource string is used. Otherwise the
            // colour is resolved again through _colorFromOption, so a pattern may nest another
            // colour option.
            if (option.color == null)
            {
                color = new ChartColor(ResourceStrings.LookupString("", 62523));
            }
            else
            {
                color = _colorFromOption(option.color);
            }

            List<IPatternItem> items = new List<IPatternItem>();
            List<ContentOption> patterns = option.pattern;
            // A null or empty pattern list is replaced by one StyleOptions built with no JSON
            // element, so the loop always runs at least once.
            if (patterns == null || patterns.Count == 0)
            {
                patterns = new List<ContentOption>();
                JsonElement? element = default(JsonElement?);
                patterns.Add(new StyleOptions(element, default(bool?)));
            }

            foreach (ContentOption pattern in patterns)
            {
                string content = pattern.content;
                // An empty content string drops the entry. A null content is replaced by a default
                // made of a resource prefix and the joined default pattern entries from the
                // pattern dictionary.
                if (content == "")
                    continue;
                if (content == null)
                {
                    content = ResourceStrings.LookupString("", 60409) + ArrayExtensions.Join(DictionaryExtensions.@get<string, List<string>>(ExcelPatterns.defaultExcelPattern.pattern, ResourceStrings.LookupString("", 62895)), ResourceStrings.LookupString("", 63698));
                }

                IStyle2 style;
                // Entries without their own style get a fill-only style built from a resource
                // colour, and the rest are converted by _createStyleFromOption.
                if (pattern.style == null)
                {
                    style = StyleBuilder._buildFillStyle(default(double?), ResourceStrings.LookupString("", 63603));
                }
                else
                {
                    style = _createStyleFromOption(pattern.style);
                }

                // The content has regex matches removed and is then split on a separator. When the
                // split gives the expected number of parts and the first matches a resource
                // string, only the part after it becomes the item content. Otherwise the item
                // keeps the original, unstripped content.
                List<string> parts = StringUtil.split(StringUtil.replace(content, new JsRegExp(ResourceStrings.LookupString("", 62024), ""), ""), ResourceStrings.LookupString("", 57394));
                if (parts != null && parts.Count == EmbeddedArrays.GetInt(2) && ArrayExtensions.Get(parts, EmbeddedArrays.GetInt(0)) == ResourceStrings.LookupString("", 61307))
                {
                    ArrayExtensions.Append(items, new IPatternItem[] { new StyledContent(style, ArrayExtensions.Get(parts, EmbeddedArrays.GetInt(1))) });
                    continue;
                }

                ArrayExtensions.Append(items, new IPatternItem[] { new StyledContent(style, content) });
            }

            return new PatternFill(color, items);
        }

        /// <summary>
        /// Walks the stops and treats each one with an explicit offset as an anchor. A missing
        /// offset at the first or last index is anchored at an embedded start or end value. Each
        /// time a later anchor is reached, the stops from the previous anchor up to it are given
        /// evenly spaced offsets.
        /// </summary>
        private static List<IGradientStop> _createColorStops(List<IGradientStop2> stops)
        {
            double startOffset = EmbeddedArrays.GetDouble(0);
            int startIndex = EmbeddedArrays.GetInt(0);
            double endOffset = EmbeddedArrays.GetDouble(0);
            int endIndex = EmbeddedArrays.GetInt(0);
            int count = stops != null ? stops.Count : EmbeddedArrays.GetInt(0);
            List<IGradientStop> result = new List<IGradientStop>();
            for (int index = EmbeddedArrays.GetInt(0); index < count; index += EmbeddedArrays.GetInt(1))
            {
                IGradientStop2 stop = ArrayExtensions.Get(stops, index);
                if (!stop.stop.HasValue)
                {
                    if (index == 0)
                    {
                        startIndex = index;
                        startOffset = EmbeddedArrays.GetDouble(0);
                    }

                    // A stop without an offset that is neither first nor last is skipped here and
                    // gets its offset later from the surrounding interpolation.
                    if (index != count - EmbeddedArrays.GetInt(1))
                        continue;
                    endIndex = index;
                    endOffset = EmbeddedArrays.GetDouble(1);
                    if (endIndex <= startIndex)
                        continue;
                    ArrayExtensions.Append(result, ArrayExtensions.toArray(_interpolateColorStops(stops, startOffset, startIndex, endOffset, endIndex)));
                    startIndex = endIndex;
                    startOffset = endOffset;
                    continue;
                }

                if (index == 0)
                {
                    startIndex = index;
                    startOffset = stop.stop.Value;
                }

                endIndex = index;
                endOffset = stop.stop.Value;
                // The first anchor has nothing before it to interpolate, so it only records the
                // start and waits for the next anchor.
                if (endIndex <= startIndex)
                    continue;
                ArrayExtensions.Append(result, ArrayExtensions.toArray(_interpolateColorStops(stops, startOffset, startIndex, endOffset, endIndex)));
                startIndex = endIndex;
                startOffset = endOffset;
            }

            // Interpolation never emits the end index of a segment, so the final anchor is added
            // here. For a null stops list, count and endIndex both come from the same constant, so
            // the check fails and the result is empty.
            if (EmbeddedArrays.GetInt(0) <= endIndex && endIndex < count)
            {
                ArrayExtensions.Append(result, new IGradientStop[] { new ColorStop2(ArrayExtensions.Get(stops, endIndex).color, endOffset) });
            }

            return result;
        }

        /// <summary>
        /// Gives each stop from startIndex up to, but not including, endIndex the offset
        /// startOffset + (index − startIndex) × step. For example, with anchors 0.2 at index 0 and
        /// 0.6 at index 2, the step is 0.4 / 2 = 0.2, so the stop at index 1 gets 0.2 + 1 × 0.2 =
        /// 0.4.
        /// </summary>
        private static List<IGradientStop> _interpolateColorStops(List<IGradientStop2> stops, double startOffset, double startIndex, double endOffset, double endIndex)
        {
            // Callers only reach this after checking endIndex > startIndex. The exception carries
            // both offsets and both indices for any other call.
            if (startIndex >= endIndex)
            {
                object[] args = new object[EmbeddedArrays.GetInt(19)];
                args[EmbeddedArrays.GetInt(0)] = startOffset;
                args[EmbeddedArrays.GetInt(1)] = startIndex;
                args[EmbeddedArrays.GetInt(2)] = endOffset;
                args[EmbeddedArrays.GetInt(14)] = endIndex;
                throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), args);
            }

            double step = (endOffset - startOffset) / (endIndex - startIndex);
            List<IGradientStop> result = new List<IGradientStop>();
            for (double index = startIndex; index < endIndex; index += EmbeddedArrays.GetDouble(1))
            {
                IGradientStop2 stop = ArrayExtensions.Get(stops, index);
                ArrayExtensions.Append(result, new IGradientStop[] { new ColorStop2(stop.color, startOffset + (index - startIndex) * step) });
            }

            return result;
        }

        /// <summary>
        /// Returns null when HashHelper cannot parse the text, and otherwise returns a ScriptDate
        /// built from the parsed time with no time zone.
        /// </summary>
        private static ScriptDate _parseDate(string text)
        {
            double? time = HashHelper._parseDate(text);
            if (time.HasValue)
                return new ScriptDate(time, (TimeZoneInfo)null);
            return null;
        }
    }
}
