/*
 * Maps a chart plot series to a "Plot" element. Its Name, chart type, subtype and type are coded
 * directly, while the nested Encodings and Config objects go to EncodingsSerializer.Instance and
 * ChartConfigSerializers.Instance.
 */
using System;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class PlotSerializer
  {
    public PlotSerializer()
    {
    }

    /// <summary>
    /// Name is coded with Coders.StringDefEmpty. PlotChartType, PlotChartSubtype and Type default
    /// to Column, Plain and Bar. Encodings and Config are passed to their own serializers with no
    /// further options.
    /// </summary>
    internal static IXmlItemSerializer Instance = SerializerBuilderExtensions.BuildXmlSerializer<ChartSeries5>(SerializerBuilder.Type<ChartSeries5>("Plot", "http://reports.example/ActiveReports/reporting/2023/08/reportdefinition", null).Prop<string>("Name", (ChartSeries5 series) => series.Name, Coders.StringDefEmpty).Prop<PlotChartType>("PlotChartType", (ChartSeries5 series) => series.PlotChartType, Coders.Default<PlotChartType>(Coders.Enum<PlotChartType>(), PlotChartType.Column)).Prop<PlotChartSubtype>("PlotChartSubtype", (ChartSeries5 series) => series.PlotChartSubtype, Coders.Default<PlotChartSubtype>(Coders.Enum<PlotChartSubtype>(), PlotChartSubtype.Plain)).Prop<ChartType>("Type", (ChartSeries5 series) => series.Type, Coders.Default<ChartType>(Coders.Enum<ChartType>(), ChartType.Bar)).Prop<SeriesDefinition3>("Encodings", (ChartSeries5 series) => series.Encodings, EncodingsSerializer.Instance, null, null).Prop<SeriesConfig>("Config", (ChartSeries5 series) => series.Config, ChartConfigSerializers.Instance, null, null));
    }
}
