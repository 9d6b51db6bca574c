/*
 * Holds string constants naming the chart XML elements and namespaces, the plot type names and the
 * chart family names, together with a generic converter delegate. The constants are compile-time
 * values, so code that uses them gets the text built in. Because the delegate's second parameter
 * is optional, a caller can leave out the argument, which then takes its type's default value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>Converts a value using an optional argument.</summary>
    internal delegate TResult ValueConverter<TValue, TArgument, TResult>(TValue value, TArgument argument = default);

    /// <summary>XML names of the data visualization chart element.</summary>
    internal static class DataVisualizationXmlNames
    {
        public const string ElementName = "DVChart";
        public const string Namespace = "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition";
    }

    /// <summary>Names of plot types.</summary>
    internal static class PlotTypeNames
    {
        public const string Stacked = "Stacked";
        public const string PercentStacked = "PercentStacked";
        public const string Plain = "Plain";
        public const string EmptyPlain = "";
        public const string Smooth = "Smooth";
        public const string Pie = "Pie";
        public const string ExplodedPie = "ExplodedPie";
        public const string Doughnut = "Doughnut";
        public const string ExplodedDoughnut = "ExplodedDoughnut";
        public const string Funnel = "Funnel";
        public const string Pyramid = "Pyramid";
        public const string Bubble = "Bubble";
        public const string Candlestick = "Candlestick";
        public const string Stock = "Stock";
        public const string Bar = "Bar";
        public const string Column = "Column";
        public const string BoxPlot = "BoxPlot";
        public const string ErrorBar = "ErrorBar";
        public const string Radar = "Radar";
        public const string Map = "Map";
        public const string TreeMap = "TreeMap";
        /// <summary>
        /// The constant's name and its text differ in capitalization, so any comparison must use
        /// the string value as written.
        /// </summary>
        public const string SunBurst = "Sunburst";
    }

    /// <summary>Names of chart families.</summary>
    internal static class ChartFamilyNames
    {
        /// <summary>
        /// Column and Bar have the same text here as in PlotTypeNames but are separate constants,
        /// so changing one leaves the other unchanged.
        /// </summary>
        public const string Column = "Column";
        public const string Bar = "Bar";
        public const string Line = "Line";
        public const string Shape = "Shape";
        public const string Scatter = "Scatter";
        public const string Area = "Area";
        public const string Range = "Range";
        public const string Polar = "Polar";
    }

    /// <summary>XML names of the chart element.</summary>
    internal static class ChartXmlNames
    {
        /// <summary>
        /// These constants are internal, while those in DataVisualizationXmlNames are public, but
        /// both classes are internal, so either set can only be reached inside the assembly.
        /// </summary>
        internal const string ElementName = "Chart";
        internal const string Namespace = "http://reports.example/ActiveReports/reporting/ReportItems/Chart";
    }
}
