/*
 * Defines the shared XML serializer for A.Plot, which holds a plot's type and configuration, its
 * series and category groupings, its data series, and its color, size and shape legend series.
 * Name goes through Attr, while every other member is a Prop. Nested parts are handed to their own
 * serializers: PlotConfigSerializers, SeriesGroupingSerializer, CategoryGroupingSerializer,
 * DataSeriesSerializer and the three legend serializers.
 */
using A = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using M = GrapeCity.ActiveReports.PageReportModel;
using C = GrapeCity.ActiveReports.Core.Rdl.Seralization.Common.Coders;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class PlotSerializer2
    {
        private const string ChartNamespace = "http://chart.example/ActiveReports/reporting/ReportItems/Chart";

        /// <summary>
        /// Each of the three collections is wrapped in SerializerBuilder.Collection with its item
        /// serializer, plus a predicate that is true for a count of zero. Type is given
        /// PlotType.Column and DataElementOutput is given Auto through C.Default.
        /// </summary>
        internal static Core.Rdl.Extensibility.IXmlItemSerializer Instance =
            SerializerBuilder.Type<A.Plot>("Plot", ChartNamespace)
                .Attr("Name", x => x.Name, C.StringDefEmpty)
                .Prop("Type", x => x.Type, C.Default(C.Enum<A.PlotType>(),
                    A.PlotType.Column))
                .Prop("DataCollectionName", x => x.DataCollectionName, C.StringDefEmpty)
                .Prop("DataElementName", x => x.DataElementName, C.StringDefEmpty)
                .Prop("DataElementOutput", x => x.DataElementOutput, C.Default(C.Enum<M.DataElementOutput>(),
                    M.DataElementOutput.Auto))
                .Prop("Config", x => x.Config, PlotConfigSerializers.Instance)
                .Prop("SeriesGroupings", x => x.SeriesGroupings,
                    SerializerBuilder.Collection<A.SeriesGrouping>(SeriesGroupingSerializer.Instance),
                    a => a.Count == 0)
                .Prop("CategoryGroupings", x => x.CategoryGroupings,
                    SerializerBuilder.Collection<A.CategoryGrouping>(
                        CategoryGroupingSerializer.Instance), a => a.Count == 0)
                .Prop("DataSeries", x => x.DataSeries,
                    SerializerBuilder.Collection<A.DataSeries>(DataSeriesSerializer.Instance),
                    a => a.Count == 0)
                .Prop("ColorSeries", x => x.ColorSeries, ColorLegendSerializer.Instance)
                .Prop("SizeSeries", x => x.SizeSeries, SizeLegendSerializer.Instance)
                .Prop("ShapeSeries", x => x.ShapeSeries, ShapeLegendSerializer.Instance)
                .BuildXmlSerializer();
    }
}
