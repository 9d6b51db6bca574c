/*
 * Turns legend color settings, written either as strings or as JSON objects, into color option
 * objects. A string is trimmed and tried in a fixed order: first as a plain CSS color or "none",
 * then as a linear-gradient(...) expression, then as a radial-gradient(...) expression. The first
 * parser that returns non-null wins, and null means nothing matched. The gradient parsers split
 * their argument text on commas, consume an optional leading angle, direction or shape part, and
 * pass each remaining piece to _toColorStopOptionFromString, dropping pieces that fail. A JSON
 * object is dispatched on its "type" property, or on a "colorStops" property, to
 * JsonHelper.ApplyOptions with a newly built option of the matching class, and the context's
 * _strictMode is handed to every option created.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Every member is static and the class keeps no fields, so calls share no state and may run in
    /// any order.
    /// </summary>
    internal class ColorOptionParser
    {
        /// <summary>
        /// Tries each string form in turn and returns the first non-null result. The CSS color
        /// check comes first, so a plain color never reaches the gradient patterns. A null result
        /// means the text was none of the three forms.
        /// </summary>
        public static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IColorOption _toColorOptionFromString(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context = null)
        {
            // With no context given, a ParseOptions built from null is used, so the later reads of
            // context._strictMode always have an object to read from.
            if (context == null)
            {
                context = new ParseOptions(null);
            }

            value = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.Trim(value);

            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IColorFill cssColorOption = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser.ParseCssColor(value, context);
            if (cssColorOption != null)
            {
                return cssColorOption;
            }

            // The linear pattern has no ^ anchor, so a linear-gradient( found anywhere in the
            // trimmed text is picked up, and this check runs before the radial one.
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.LinearGradientOption linearGradientOption = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser.ParseLinearGradient(value, context);
            if (linearGradientOption != null)
            {
                return linearGradientOption;
            }

            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.RadialGradientOption radialGradientOption = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser.ParseRadialGradient(value, context);
            if (radialGradientOption != null)
            {
                return radialGradientOption;
            }

            return null;
        }

        /// <summary>
        /// Builds an option from a JSON object. It returns null when "type" is JSON null, when
        /// "type" is unknown and strict mode is off, and when neither "type" nor "colorStops" is
        /// present.
        /// </summary>
        public static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IColorOption _toColorOptionFromObject(System.Text.Json.JsonElement value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonElementReader.HasProperty(value, "type"))
            {
                System.Text.Json.JsonElement type = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonElementReader.GetProperty(value, "type");

                // An explicit null type returns null before any enum lookup, so it never throws,
                // even in strict mode.
                if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonElementReader.IsNullElement(type))
                {
                    return null;
                }

                // Values that are not members of ColorOptionType come back as null here and skip
                // the switch, falling through to the strict-mode check below.
                System.Int32? typeValue = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumHelper._toEnumValueOrNull(type, typeof(GrapeCity.DataVisualization.Options.ColorOptionType));

                if (typeValue != null)
                {
                    GrapeCity.DataVisualization.Options.ColorOptionType enumType = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumHelper._enumValueToEnum<GrapeCity.DataVisualization.Options.ColorOptionType>(typeValue.Value, typeof(GrapeCity.DataVisualization.Options.ColorOptionType));

                    // Each case makes an empty option carrying the context's strict flag and lets
                    // ApplyOptions fill it from the same JSON element; the class paired with each
                    // enum value is exactly as written, for example Color builds GradientOptions.
                    // An enum value without a case also falls through to the strict-mode check.
                    switch (enumType)
                    {
                        case GrapeCity.DataVisualization.Options.ColorOptionType.Color:
                            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyOptions<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientOptions>(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientOptions(null, context._strictMode), value, context);
                        case GrapeCity.DataVisualization.Options.ColorOptionType.LinearGradient:
                            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyOptions<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientOption>(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientOption(null, context._strictMode), value, context);
                        case GrapeCity.DataVisualization.Options.ColorOptionType.CrossfadeGradient:
                            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyOptions<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptions>(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptions(null, context._strictMode), value, context);
                        case GrapeCity.DataVisualization.Options.ColorOptionType.RadialGradient:
                            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyOptions<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorValue2>(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorValue2(null, context._strictMode, null), value, context);
                    }
                }

                // _strictMode is a nullable bool, so only an explicit true throws; null or false
                // returns null instead. The exception carries the raw "type" element for the
                // message.
                if (context._strictMode != null && context._strictMode.GetValueOrDefault())
                {
                    throw new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ErrorMessageException(GrapeCity.DataVisualization.Chart.ErrorCode.InvalidJsonFormat, new System.Object[] { type });
                }

                return null;
            }
            else
            {
                // An object without "type" but with "colorStops" is read as ColorOptions, the same
                // class the CrossfadeGradient case builds.
                if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonElementReader.HasProperty(value, "colorStops"))
                {
                    return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyOptions<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptions>(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptions(null, context._strictMode), value, context);
                }

                if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonElementReader.HasProperty(value, "type"))
                {
                    return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyOptions<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorValue2>(new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorValue2(null, context._strictMode, null), value, context);
                }
            }

            return null;
        }

        /// <summary>
        /// Parses one stop such as "red 50%" by splitting at the last space: the text before it is
        /// the color and the text after it is the stop. Tracing "red 50%": the last space is at 3,
        /// the color is "red", stopStr is "50%", and the stop becomes 0.5. Any part that fails
        /// yields null, and the gradient parsers then skip that stop.
        /// </summary>
        public static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2 _toColorStopOptionFromString(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            value = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.Trim(value);

            System.Double colorEndIndex = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.lastIndexOf(value, " ");
            // -1 means the trimmed text has no space, so all of it is read as a color with no stop
            // position, for example "blue" gives color blue and stop null.
            if (colorEndIndex == -1)
            {
                System.String singleColor = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorBuilder._toStringColor(value, null);
                if (singleColor == null)
                {
                    return null;
                }

                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorStop3(null, context._strictMode) { color = singleColor, stop = null };
            }

            // The color part is trimmed again so extra spaces between color and stop are dropped;
            // for "red   50%" the slice before the last space is "red  ", which trims to "red".
            System.String color = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorBuilder._toStringColor(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.Trim(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.slice(value, 0, colorEndIndex)), null);
            if (color == null)
            {
                return null;
            }

            System.String stopStr = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.slice(value, colorEndIndex + 1);
            // A bare "%" as the stop is accepted and gives a stop of null rather than rejecting
            // the whole entry.
            if (stopStr == "%")
            {
                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorStop3(null, context._strictMode) { color = color, stop = null };
            }

            // A trailing percent sign marks a percentage: it is stripped and the number divided by
            // 100, so "25%" gives 0.25.
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.charAt(stopStr, stopStr.Length - 1) == "%")
            {
                System.Double stop = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.parseFloat(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.slice(stopStr, 0, stopStr.Length - 1));
                // A stop that does not parse as a number rejects the whole entry, color included,
                // by returning null.
                if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.isNaN(stop))
                {
                    return null;
                }

                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorStop3(null, context._strictMode) { color = color, stop = stop / 100 };
            }
            else
            {
                // Without a percent sign the number is kept unscaled, so "red 0.5" and "red 50%"
                // produce the same stop value.
                System.Double stop = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.parseFloat(stopStr);
                if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.isNaN(stop))
                {
                    return null;
                }

                return new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorStop3(null, context._strictMode) { color = color, stop = stop };
            }
        }

        /// <summary>
        /// Null input returns null without calling any helper; otherwise the normalized string from
        /// _toStringColorFromString is handed to CssColorOptionFactory to build the fill.
        /// </summary>
        private static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IColorFill ParseCssColor(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            if (value == null)
            {
                return null;
            }

            System.String cssColorStr = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser._toStringColorFromString(value);
            if (cssColorStr == null)
            {
                return null;
            }

            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.CssColorOptionFactory._buildCssColorOptionFromCss(cssColorStr);
        }

        /// <summary>
        /// Returns "none" unchanged, or else whatever ColorBuilder makes of the trimmed text, which
        /// is null when ColorBuilder does not accept it.
        /// </summary>
        public static System.String _toStringColorFromString(System.String value)
        {
            value = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.Trim(value);

            // The keyword is checked before ColorBuilder is consulted, so "none" is accepted
            // whatever ColorBuilder does with it; the comparison is case-sensitive, so "None" goes
            // on to ColorBuilder.
            if (value == "none")
            {
                return "none";
            }

            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorBuilder._toStringColor(value, null);
        }

        private static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.LinearGradientOption ParseLinearGradient(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            // Group 1 captures an optional "repeating-" prefix and group 2 holds the text inside
            // the parentheses up to the first ")"; for "linear-gradient(to right, red, blue)"
            // group 2 is "to right, red, blue".
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.MatchResult linearGradientArray = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.match(value, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsRegExp(@"(repeating-)?linear-gradient\(([^)]*)\)", ""));
            if (linearGradientArray == null)
            {
                return null;
            }

            // A repeating linear gradient is refused with null, so the caller goes on to try the
            // radial form.
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)linearGradientArray, 1) != null)
            {
                return null;
            }

            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser.ParseLinearGradientBody(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)linearGradientArray, 2), context);
        }

        private static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.RadialGradientOption ParseRadialGradient(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            // A null match means the text has no radial-gradient( call, and the caller then
            // returns null overall.
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.MatchResult radialGradientArray = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.match(value, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsRegExp(@"(.*?)(repeating-)?radial-gradient\(([^)]*)\)", ""));
            if (radialGradientArray == null)
            {
                return null;
            }

            // A non-null group 1 makes the parse fail with null; otherwise group 2 of the match is
            // given to the body parser.
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)radialGradientArray, 1) != null)
            {
                return null;
            }

            return GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser.ParseRadialGradientBody(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)radialGradientArray, 2), context);
        }

        /// <summary>
        /// Splits the argument text on commas into candidate stops. If a shape and position part is
        /// found at the start, the first item is removed because it is not a color, and the extent
        /// and position are read from that match. The result object is a GradientOption used
        /// through its RadialGradientOption type.
        /// </summary>
        private static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.RadialGradientOption ParseRadialGradientBody(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.RadialGradientOption result = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientOption(null, context._strictMode);

            System.Collections.Generic.List<System.String> list = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.split(value, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsRegExp(",", ""));
            // The two fragments are concatenated into one pattern that looks for a circle or
            // ellipse word followed by side or corner words; the match runs on the whole body, not
            // just the first comma item.
            System.String sideOrCorner = "(?:left|top|bottom|right)(?O| left| top| bottom| right)?";
            System.String circleOrEllipse = "(?:circle|ellipse)";
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.MatchResult first = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.match(value, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsRegExp(circleOrEllipse + sideOrCorner, ""));
            // The first comma item is shifted off only when group 2 or group 4 captured something,
            // since in that case the first item described the shape rather than a color stop.
            if (first != null && (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)first, 2) != null || GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)first, 4) != null))
            {
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.shift<System.String>(list);
            }

            System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2> colorStops = new System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2>();
            // Items rejected by _toColorStopOptionFromString are silently skipped, so the result
            // can hold fewer stops than items, or none at all.
            for (System.Int32 i = 0; i < list.Count; i++)
            {
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2 colorStop = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser._toColorStopOptionFromString(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(list, i), context);
                if (colorStop != null)
                {
                    GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Append<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2>(colorStops, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2[] { colorStop });
                }
            }

            // colorStops is assigned even when empty, so it is never left unset once a body has
            // been parsed.
            result.colorStops = colorStops;

            if (first != null)
            {
                // Only the four exact, case-sensitive extent keywords are mapped; any other
                // captured text leaves extentKeyword at whatever the constructor set.
                System.String extent = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)first, 2);
                if (extent != null)
                {
                    if (extent == "closest-side")
                    {
                        result.extentKeyword = GrapeCity.DataVisualization.Options.GradientExtentKeyword.ClosestSide;
                    }
                    else if (extent == "farthest-side")
                    {
                        result.extentKeyword = GrapeCity.DataVisualization.Options.GradientExtentKeyword.FarthestSide;
                    }
                    else if (extent == "closest-corner")
                    {
                        result.extentKeyword = GrapeCity.DataVisualization.Options.GradientExtentKeyword.ClosestCorner;
                    }
                    else if (extent == "farthest-corner")
                    {
                        result.extentKeyword = GrapeCity.DataVisualization.Options.GradientExtentKeyword.FarthestCorner;
                    }
                }

                System.String position = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>((System.Collections.Generic.List<System.String>)first, 4);
                if (position != null)
                {
                    // The position text is trimmed first because the token split in
                    // ParseGradientPosition works on single spaces.
                    result.position = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser.ParseGradientPosition(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.Trim(position), context);
                }
            }

            return result;
        }

        /// <summary>
        /// Reads a position such as "right 10% bottom 20%" into a two-item list, horizontal first
        /// and vertical second. Both axes start at the center, Left 0.5 and Top 0.5, and the text
        /// is split on single spaces into keyword and percentage tokens. A keyword resets its axis
        /// offset to 0, and a percentage is placed on an axis by its index and by the token before
        /// it.
        /// </summary>
        private static System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientPosition> ParseGradientPosition(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientPosition horizontalPositionOption = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientStop(null, context._strictMode), verticalPositionOption = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientStop(null, context._strictMode);
            horizontalPositionOption.keyword = GrapeCity.DataVisualization.Options.GradientPositionKeyword.Left;
            horizontalPositionOption.offset = 0.5;
            verticalPositionOption.keyword = GrapeCity.DataVisualization.Options.GradientPositionKeyword.Top;
            verticalPositionOption.offset = 0.5;
            System.Int32 valueCount;
            System.Int32 i;
            System.Collections.Generic.List<System.String> parsedValue = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.split(value, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsRegExp(" ", ""));
            valueCount = parsedValue.Count;

            for (i = 0; i < valueCount; i++)
            {
                System.String valueString = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(parsedValue, i);

                // A token counts as a percentage only when its first "%" is its last character, so
                // "50%" gives 0.5 while "%50" is not treated as one.
                if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.search(valueString, "%") == valueString.Length - 1)
                {
                    valueString = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.slice(valueString, 0, valueString.Length - 1);
                    System.Double percentage = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.ToNumber(valueString) / 100;

                    if (!GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.isNaN(percentage))
                    {
                        // A lone token or the first token always sets the horizontal offset; for
                        // example "25%" gives horizontal Left 0.25 and leaves vertical at Top 0.5.
                        if (valueCount == 1 || i == 0)
                        {
                            horizontalPositionOption.keyword = GrapeCity.DataVisualization.Options.GradientPositionKeyword.Left;
                            horizontalPositionOption.offset = percentage;
                        }
                        else if (valueCount == 2 && i == 1)
                        {
                            System.String previous = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(parsedValue, i - 1);
                            if (previous == "top" || previous == "bottom")
                            {
                                horizontalPositionOption.offset = percentage;
                            }
                            else
                            {
                                verticalPositionOption.offset = percentage;
                            }
                        }
                        else if (valueCount == 4)
                        {
                            System.String previous = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(parsedValue, i - 1);
                            if (previous == "left" || previous == "right")
                            {
                                horizontalPositionOption.offset = percentage;
                            }

                            if (previous == "top" || previous == "bottom")
                            {
                                verticalPositionOption.offset = percentage;
                            }
                        }
                    }
                }

                // A percentage token has already lost its "%" here, so it cannot equal a keyword.
                // A keyword sets its offset to 0, so order matters: "30% left" ends with
                // horizontal Left 0, because "left" comes after the 30% and overwrites it.
                if (valueString == "top")
                {
                    verticalPositionOption.keyword = GrapeCity.DataVisualization.Options.GradientPositionKeyword.Top;
                    verticalPositionOption.offset = 0;
                }
                else if (valueString == "bottom")
                {
                    verticalPositionOption.keyword = GrapeCity.DataVisualization.Options.GradientPositionKeyword.Bottom;
                    verticalPositionOption.offset = 0;
                }
                else if (valueString == "left")
                {
                    horizontalPositionOption.keyword = GrapeCity.DataVisualization.Options.GradientPositionKeyword.Left;
                    horizontalPositionOption.offset = 0;
                }
                else if (valueString == "right")
                {
                    horizontalPositionOption.keyword = GrapeCity.DataVisualization.Options.GradientPositionKeyword.Right;
                    horizontalPositionOption.offset = 0;
                }
            }

            // The list always has exactly two entries, even for empty input, where both stay at
            // the 0.5 center defaults.
            return new System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientPosition>
            {
                horizontalPositionOption,
                verticalPositionOption
            };
        }

        /// <summary>
        /// Splits the argument text on commas. The first item may be read as a direction ("to ...")
        /// or an angle ("...deg"), and in that case it is removed from the list of color stops. The
        /// remaining items are parsed as stops. The result object is a GradientOptions used through
        /// its LinearGradientOption type.
        /// </summary>
        private static GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.LinearGradientOption ParseLinearGradientBody(System.String value, GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IJsonConversionConfig context)
        {
            GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.LinearGradientOption result = new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientOptions(null, context._strictMode);

            System.Collections.Generic.List<System.String> list = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.split(value, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsRegExp(",", ""));
            System.Collections.Generic.List<System.String> colorStopList = list;

            // The test is on exactly the first two characters and is case-sensitive, so only a
            // lowercase "to" is rewritten here.
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.slice(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(list, 0), 0, 2) == "to")
            {
                // Lowercases the direction, capitalizes each space-separated word and joins them
                // with no spaces, turning "to top right" into "ToTopRight" so it can be looked up
                // by enum member name.
                System.Collections.Generic.List<System.String> firstArray = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.split(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.toLowerCase(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(list, 0)), " ");
                System.String item = "";
                for (System.Int32 j = 0; j < firstArray.Count; j++)
                {
                    System.String word = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(firstArray, j);
                    item = item + GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.toUpperCase(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.substring(word, 0, 1)) + GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.substring(word, 1);
                }

                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Set<System.String>(list, 0, item);
            }

            // This test also catches a first item that was already written as "To..." in the
            // source text, not just one rewritten above.
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.slice(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(list, 0), 0, 2) == "To")
            {
                System.Int32? sideOrCorner = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumHelper._toEnumValueOrNull(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(list, 0), typeof(GrapeCity.DataVisualization.Options.GradientSideOrCorner));
                if (sideOrCorner == null)
                {
                    // An unknown direction still gets consumed as the direction item and sets
                    // angle to 0 instead of being parsed as a color stop.
                    result.angle = 0;
                }
                else
                {
                    result.angle = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.GradientAngleConverter._toAngleFromGradientSideOrCorner(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumHelper._enumValueToEnum<GrapeCity.DataVisualization.Options.GradientSideOrCorner>(sideOrCorner.Value, typeof(GrapeCity.DataVisualization.Options.GradientSideOrCorner)));
                }

                colorStopList = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.slice<System.String>(list, 1);
            }

            System.String firstItem = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(list, 0);
            // The angle form needs the first "deg" to sit at the very end, so "45deg" is read as
            // 45.
            if (GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.search(firstItem, "deg") == firstItem.Length - 3)
            {
                System.Double angle = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.ToNumber(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.StringUtil.slice(firstItem, 0, firstItem.Length - 3));
                // A non-numeric angle leaves the angle unchanged, but the item is still removed
                // from the stops just below.
                if (!GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NumberUtil.isNaN(angle))
                {
                    result.angle = angle;
                }

                colorStopList = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.slice<System.String>(list, 1);
            }

            System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2> colorStops = new System.Collections.Generic.List<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2>();
            // Items rejected as stops are skipped; when no direction or angle was found, every
            // comma item is tried as a stop and angle keeps its constructor value.
            for (System.Int32 j = 0; j < colorStopList.Count; j++)
            {
                GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2 colorStop = GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ColorOptionParser._toColorStopOptionFromString(GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Get<System.String>(colorStopList, j), context);
                if (colorStop != null)
                {
                    GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ArrayExtensions.Append<GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2>(colorStops, new GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IGradientStop2[] { colorStop });
                }
            }

            result.colorStops = colorStops;

            return result;
        }
    }
}
