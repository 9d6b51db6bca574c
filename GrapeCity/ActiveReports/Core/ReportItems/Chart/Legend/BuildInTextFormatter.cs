/*
 * Formats chart values as text for the legend. FormatBuilders is a shared resolver created lazily
 * under a lock and seeded with one BuildInTextFormatter. Its _stringFormating method walks the
 * options that ResolveOptions yields for a plugin list and returns the first non-null formatter.
 * BuildInTextFormatter acts as its own builder and formatter, and its format method branches on
 * the kind of ChartValue. Null gives an empty string and empty-type values are converted directly.
 * Marker-type values get a pattern, are scaled and are then formatted. Date values get a
 * normalized or default date pattern, and anything else falls back to toString.
 */
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.Core.Common.JavaAdapter;
using GrapeCity.Core.Common.JavaAdapter.Annotation;
using GrapeCity.Core.Common.JavaAdapter.Ref;
using GrapeCity.DataVisualization.Core.Common;
using GrapeCity.DataVisualization.Core.Strings;
using GrapeCity.DataVisualization.Options;
using System.Numerics;
using System.Collections.Generic;
using System;
using System.Collections.Concurrent;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend 
{
    /// <summary>
    /// StringFormatter: Stores all the buildIns or extended String formatter and select available String formatter
    /// </summary>
    internal class FormatBuilders : PluginModelResolver<IStringFormat>
    {
        /// <summary>
        /// Shared resolver, built on the first call to the factory below; the Synchronized
        /// attribute on a static method locks on the type, so concurrent first calls create only
        /// one instance.
        /// </summary>
        private static FormatBuilders instance;
        public const string _pluginType = "StringFormat";
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static FormatBuilders _defaultBuildInstringFormatBuilders()
        {
            if (instance == null)
            {
                // The built-in formatter is the only builder passed to the constructor, with an
                // empty name.
                instance = new FormatBuilders(new List<IStringFormat>
                {
                    new BuildInTextFormatter()
                },"");
            }
            return instance;
        }
        public FormatBuilders(List<IStringFormat> builders,string name) : base(builders,name)
        {
        }
        protected override IStringFormat CreateModel(IPluginInfo info)
        {
            // A plugin info becomes a model only when it already implements IStringFormat;
            // anything else maps to null.
            return info is IStringFormat ? (IStringFormat)(info as IStringFormat) : null;
        }

        /// <summary>
        /// _stringFormating
        /// </summary>
        /// <param name="list">
        /// type:List&lt;IPlugin&gt;
        /// </param>
        /// <param name="context">
        /// type:PluginRegistry
        /// </param>
        /// <returns>
        /// type:IValueFormatter
        /// </returns>
        public IValueFormatter _stringFormating(List<IPlugin> list,PluginRegistry context = null)
        {
            // Options are tried in the order ResolveOptions yields them, and the first builder
            // that returns a non-null formatter wins.
            foreach (OrderedOption<IStringFormat> option in ResolveOptions(list,context))
            {
                IValueFormatter formatter = option.Item.build();
                if (formatter != null)
                {
                    return formatter;
                }
            }
            // Unlike the other resolvers, which return null, this one throws NoFormatterFound when
            // no option produces a formatter, so callers get a formatter or an exception.
            throw new ChartException2(ErrorCode.NoFormatterFound, Array.Empty<object>());
        }
    }

    /// <summary>
    /// BuildIn text formatter implementation
    /// </summary>
    internal class BuildInTextFormatter : IValueFormatter, IStringFormat, IInterfaceQueryable
    {

        /// <summary>
        /// build
        /// </summary>
        /// <returns>
        /// type:IValueFormatter
        /// </returns>
        public IValueFormatter build()
        {
            // The instance is its own formatter, so this builder never returns null.
            return this;
        }
        public IInterfaceQueryable queryInterface(string name)
        {
            // Only the name "StringFormat" resolves to this object; any other name gives null.
            if (name == "StringFormat" || name == "StringFormat")
            {
                return this;
            }
            return null;
        }

        /// <summary>
        /// format
        /// </summary>
        /// <param name="formatText">
        /// type:string
        /// </param>
        /// <param name="value">
        /// type:ChartValue
        /// </param>
        /// <param name="scaleType">
        /// type:string
        /// </param>
        /// <returns>
        /// type:string
        /// </returns>
        public string format(string formatText,ChartValue value,string scaleType = null)
        {
            // A missing value formats as an empty string instead of failing.
            if (value == null)
            {
                return "";
            }
            // Empty-type values bypass the pattern and scale logic entirely.
            if (ValueConverter2.IsEmptyType(value))
            {
                return ValueConverter2.ToString2(value);
            }
            if (ValueConverter2.IsMarkerType(value))
            {
                double number = ValueConverter2.ToNumber(value);
                // A number that converts to NaN is shown as an empty string rather than as "NaN".
                if (double.IsNaN(number))
                {
                    return "";
                }
                if (formatText == null || formatText == "")
                {
                    // With no pattern, the choice depends on whether the number is whole. In .NET
                    // custom numeric notation, 1234 under "#,##0" reads "1,234", and 1234.5 under
                    // "#,##0.##" reads "1,234.5".
                    formatText = HashHelper._isInteger(number) ? "#,##0" : "#,##0.##";
                }
                else
                {
                    // A caller-supplied pattern is normalized first and then trimmed, in that
                    // order, before it is used.
                    formatText = PathTemplates._normalize(formatText);
                    formatText = PathTemplates.TrimWhitespace(formatText);
                }
                // Scaling runs after the default pattern is chosen, so the integer check sees the
                // unscaled number; a whole number that becomes fractional after division still
                // gets "#,##0".
                number = ApplyScale(number,scaleType);
                return ValueFormatter._format(number,formatText,true);
            }
            if (value.Value is ScriptDate)
            {
                ScriptDate date = (ScriptDate)value;
                // A date whose time value is NaN formats as an empty string.
                if (double.IsNaN(date.valueOf()))
                {
                    return "";
                }
                // Here normalization and trimming run before the emptiness check, so a pattern
                // that becomes empty after them falls back to the default date pattern.
                if (formatText != null)
                {
                    formatText = PathTemplates._normalize(formatText);
                    formatText = PathTemplates.TrimWhitespace(formatText);
                }
                if (formatText == null || formatText == "")
                {
                    formatText = defaultFormat(DataType.Date,false);
                }
                return ValueFormatter._format(date,formatText,false);
            }
            // Values that are neither empty-type, marker-type nor dates use their own string form,
            // with no pattern applied.
            return value.toString();
        }

        /// <summary>
        /// Can be overload specify logTickMark when Linear mapper with logarithmic scale,
        /// 
        /// defaultFormat
        /// </summary>
        /// <param name="type">
        /// type:DataType
        /// </param>
        /// <param name="logTickMark">
        /// type:bool=false
        /// </param>
        /// <returns>
        /// type:string
        /// </returns>
        public string defaultFormat(DataType type,bool? logTickMark = false)
        {
            // Number yields a looked-up resource string only when logTickMark is true, and an
            // empty string otherwise; a null logTickMark counts as false. Date yields a fixed
            // month/day/year, 12-hour pattern, and every other type yields null.
            if (type == DataType.Number)
            {
                if (logTickMark.HasValue && logTickMark.Value)
                {
                    return ResourceStrings.LookupString("", 62061);
                }
                return "";
            }
            else if (type != DataType.Date)
            {
                return null;
            }
            return "M/d/yyyy h:mm:ss tt";
        }
        private double ApplyScale(double value,string scaleType)
        {
            // scaleType is compared in turn against looked-up resource strings, and the first
            // match divides by its paired embedded constant. A null or unmatched scaleType returns
            // the value unchanged.
            if (scaleType == ResourceStrings.LookupString("", 58084))
            {
                return value / EmbeddedArrays.GetDouble(30);
            }
            if (scaleType == ResourceStrings.LookupString("", 58936))
            {
                return value / EmbeddedArrays.GetDouble(15);
            }
            if (scaleType == ResourceStrings.LookupString("", 63185))
            {
                return value / EmbeddedArrays.GetDouble(73);
            }
            if (scaleType == ResourceStrings.LookupString("", 61596))
            {
                return value / EmbeddedArrays.GetDouble(100);
            }
            if (scaleType == ResourceStrings.LookupString("", 59685))
            {
                return value / EmbeddedArrays.GetDouble(101);
            }
            if (scaleType == ResourceStrings.LookupString("", 58103))
            {
                return value / EmbeddedArrays.GetDouble(80);
            }
            if (scaleType == ResourceStrings.LookupString("", 59394))
            {
                return value / EmbeddedArrays.GetDouble(102);
            }
            if (scaleType == ResourceStrings.LookupString("", 62498))
            {
                return value / EmbeddedArrays.GetDouble(103);
            }
            if (scaleType == ResourceStrings.LookupString("", 62472))
            {
                return value / EmbeddedArrays.GetDouble(104);
            }
            return value;
        }
    }
}
