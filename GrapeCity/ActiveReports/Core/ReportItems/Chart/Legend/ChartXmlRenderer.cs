/*
 * Exports a chart report item as nested XML elements. Render writes the chart element; RenderPlots
 * adds one element per plot; for plots with data, the series member tree and then the category
 * member tree are walked recursively, and each leaf yields data point elements. A point's values
 * become Value0, Value1… attributes, followed by Color, Size and Shape attributes taken from the
 * plot's linked legends. Sibling members that are not static are wrapped in a collection element.
 * Every value goes through Convert, and loops check the export context's cancellation token, so a
 * cancel throws midway through the document.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Export.Xml.Page;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using System;
using System.Globalization;
using System.Linq;
using System.Xml;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Class to support an exporting to XML format.
    /// </summary>
    internal class ChartXmlRenderer : IXmlDataRenderer, IRenderer
    {
        /// <summary>
        /// The class has no instance fields, so this one shared instance can serve every export.
        /// </summary>
        public static IRenderer Instance = new ChartXmlRenderer();

        /// <summary>
        /// The hint is RenderObject for any item, even one whose DataElementOutput is NoOutput.
        /// </summary>
        public DataElementOutputResults GetRenderResultHint(XmlExportContext renderer, IReportItem item) => DataElementOutputResults.RenderObject;

        public DataElementOutputResults Render(XmlExportContext renderer, IReportItem item)
        {
            // The cast throws InvalidCastException if the item is not an IChart.
            IChart chart = (IChart)item;
            if (chart.DataElementOutput == Extensibility.Rendering.Components.DataElementOutput.NoOutput)
            {
                return DataElementOutputResults.NoOutput;
            }

            // XmlConvert.EncodeLocalName escapes characters not allowed in XML names, so any
            // DataElementName produces a well-formed element.
            renderer.Writer.WriteStartElement(XmlConvert.EncodeLocalName(chart.DataElementName));
            // A chart with no rows is written as an empty element.
            if (!chart.NoRows)
            {
                RenderPlots(renderer, chart);
            }
            renderer.Writer.WriteEndElement();
            return DataElementOutputResults.RenderObject;
        }

        private void RenderPlots(XmlExportContext context, IChart container)
        {
            // With no plots, not even the collection wrapper is written.
            if (!container.Plots.Any())
            {
                return;
            }

            bool first = true;
            bool written = false;
            foreach (var plot in container.Plots)
            {
                context.Cancel.ThrowIfCancellationRequested();

                if (plot.DataElementOutput == Extensibility.Rendering.Components.DataElementOutput.NoOutput)
                {
                    continue;
                }

                // The wrapper appears only when the chart has more than one plot and takes its
                // name from the first plot that is not NoOutput. Count includes NoOutput plots, so
                // two plots with one of them NoOutput still get a wrapper around the single plot
                // written.
                if (first && container.Plots.Count > 1)
                {
                    context.Writer.WriteStartElement(XmlConvert.EncodeLocalName(plot.DataCollectionName));
                    written = true;
                    first = false;
                }

                context.Writer.WriteStartElement(XmlConvert.EncodeLocalName(plot.DataElementName));
                // The Name attribute is left out when the name is null or empty.
                if (!string.IsNullOrEmpty(plot.Name))
                {
                    context.Writer.WriteAttributeString("Name", plot.Name);
                }

                // The built data is used only as a test: members are rendered when some innermost
                // sequence has an element; otherwise the plot element stays empty.
                var categories = ChartDataBuilder.BuildFromPlot(plot, container);
                if (categories.Any(x => x.Any(y => y.Any())))
                {
                    RenderGroupedPlotItems(context, CreateCategoryCollection(plot), plot);
                }

                context.Writer.WriteEndElement();
            }

            if (written)
            {
                context.Writer.WriteEndElement();
            }
        }

        /// <summary>
        /// XY plots whose point collection is a DataPointCollection2 use its series members. Every
        /// other plot is cast to PlotDataPointGrid, and that cast throws if the collection is
        /// another type.
        /// </summary>
        private IItemCollection<PlotMember> CreateCategoryCollection(IPlot plot) =>
            plot.Definition.IsXYType() && plot.DataPointCollection is DataPointCollection2 dataPointCollection
                ? dataPointCollection.SeriesMembers.ToItemCollection<PlotMember>()
                : ((PlotDataPointGrid)plot.DataPointCollection).SeriesMembers.ToItemCollection<PlotMember>();

        /// <summary>
        /// Writes one element per member and passes each to the callback along with its position in
        /// this collection. Skipped members still count toward that position.
        /// </summary>
        private void RenderGroupedChartItems(XmlExportContext context, IItemCollection<PlotMember> chartItems, Action<PlotMember, int> callback)
        {
            if (chartItems.Count == 0)
            {
                return;
            }

            bool first = true;
            bool written = false;
            for (int index = 0; index < chartItems.Count; index++)
            {
                context.Cancel.ThrowIfCancellationRequested();

                PlotMember item = chartItems[index];
                // NoOutput members are skipped; later members are still written.
                if (item.DataElementOutput == Extensibility.Rendering.Components.DataElementOutput.NoOutput)
                {
                    continue;
                }

                // The wrapper opens at the first non-static member written, so static members
                // before it stay outside. For example, with [static, dynamic, dynamic], only the
                // last two are wrapped.
                if (first && !item.IsStatic)
                {
                    context.Writer.WriteStartElement(XmlConvert.EncodeLocalName(item.DataCollectionName));
                    written = true;
                    first = false;
                }

                context.Writer.WriteStartElement(XmlConvert.EncodeLocalName(item.DataElementName));

                // The Label attribute is written only when the label resolved by GetLabel is
                // non-empty.
                var label = GetLabel(context, item);
                if (!string.IsNullOrEmpty(label))
                {
                    context.Writer.WriteAttributeString("Label", label);
                }

                // The callback writes the member's children or points inside its element, before
                // the element is closed.
                callback(item, index);

                context.Writer.WriteEndElement();
            }

            if (written)
            {
                context.Writer.WriteEndElement();
            }
        }

        private void RenderGroupedPlotItems(XmlExportContext context, IItemCollection<PlotMember> chartItems, IPlot plot)
        {
            // Descends the series member tree. Leaves are dispatched by plot layout, because XY
            // and grid plots keep their points in different collections.
            RenderGroupedChartItems(context, chartItems, (item, index) =>
            {
                if (item.Children?.Count > 0)
                {
                    RenderGroupedPlotItems(context, item.Children, plot);
                }
                else
                {
                    // For XY plots, the leaf's position among its siblings is used as the series
                    // index into the point collection.
                    if (plot.Definition.IsXYType())
                    {
                        // XYPlotLayout
                        RenderPlotItems(context, (PointCollectionBase<IPlotDataPoint>)plot.DataPointCollection, index, plot);
                    }
                    else
                    {
                        // Array.IndexOf compares by reference and returns -1 when the member is
                        // not in the grid's SeriesMembers array.
                        var plotItemCollection = (PlotDataPointGrid)plot.DataPointCollection;
                        var seriesIndex = Array.IndexOf(plotItemCollection.SeriesMembers, item);
                        RenderPlotItems(context, seriesIndex, plotItemCollection.CategoryMembers.ToItemCollection<PlotMember>(), plot);
                    }
                }
            });
        }

        /// <summary>
        /// Descends the category member tree for one fixed series. A point is rendered only for
        /// leaves found in CategoryMembers.
        /// </summary>
        private void RenderPlotItems(XmlExportContext context, int seriesIndex, IItemCollection<PlotMember> chartItems, IPlot plot)
        {
            RenderGroupedChartItems(context, chartItems, (item, index) =>
            {
                if (item.Children != null && item.Children.Count > 0)
                {
                    RenderPlotItems(context, seriesIndex, item.Children, plot);
                }
                else
                {
                    var itemCollection = (PlotDataPointGrid)plot.DataPointCollection;
                    var groupingIndex = Array.IndexOf(itemCollection.CategoryMembers, item);
                    if (groupingIndex >= 0)
                    {
                        var plotItem = itemCollection[seriesIndex, groupingIndex];
                        if (plotItem != null)
                        {
                            // Legend values are read from the same series and category cell as the
                            // point. The null-conditional chain gives null when a legend or its
                            // point collection is missing, and that attribute is then left out.
                            var legendValues = new PlotLegendValues
                            {
                                Color = plot.ColorLegend?.PointCollection?[seriesIndex, groupingIndex].Value,
                                Size = plot.SizeLegend?.PointCollection?[seriesIndex, groupingIndex].Value,
                                Shape = plot.ShapeLegend?.PointCollection?[seriesIndex, groupingIndex].Value,
                            };

                            RenderPlotItem(context, plotItem, legendValues);
                        }
                    }
                }
            });
        }

        /// <summary>
        /// Iterates every category of one series and skips null points; no member elements are
        /// written around these points.
        /// </summary>
        private void RenderPlotItems(XmlExportContext context, PointCollectionBase<IPlotDataPoint> dataPoints, int seriesIndex, IPlot plot)
        {
            for (int i = 0; i < dataPoints.CategoryCount; i++)
            {
                IPlotDataPoint dataPoint = dataPoints[seriesIndex, i];
                if (dataPoint != null)
                {
                    var legendValues = new PlotLegendValues
                    {
                        Color = plot.ColorLegend?.PointCollection?[seriesIndex, i].Value,
                        Size = plot.SizeLegend?.PointCollection?[seriesIndex, i].Value,
                        Shape = plot.ShapeLegend?.PointCollection?[seriesIndex, i].Value
                    };

                    RenderPlotItem(context, dataPoint, legendValues);
                }
            }
        }

        /// <summary>
        /// Null points and NoOutput points write nothing.
        /// </summary>
        private void RenderPlotItem(XmlExportContext context, IPlotDataPoint plotItem, PlotLegendValues linkedValues)
        {
            if (plotItem == null || plotItem.DataElementOutput == Extensibility.Rendering.Components.DataElementOutput.NoOutput)
            {
                return;
            }

            context.Writer.WriteStartElement(XmlConvert.EncodeLocalName(plotItem.DataElementName));
            // Attributes are numbered by the value's position, and null values are skipped without
            // renumbering. For example, values [3, null, 5] give Value0="3" and Value2="5".
            for (int i = 0; i < plotItem.DataValues.Length; i++)
            {
                context.Cancel.ThrowIfCancellationRequested();

                if (!(plotItem.DataValues[i] is null))
                {
                    var value = Convert(plotItem.DataValues[i], context.XmlExportSettings.DefaultDateFormat);

                    context.Writer.WriteAttributeString($"Value{i}", value);
                }
            }
            RenderLinkedValues(context, linkedValues);
            context.Writer.WriteEndElement();
        }

        /// <summary>
        /// Attributes are written in the fixed order Color, Size, Shape. A null values object
        /// writes none of them.
        /// </summary>
        private void RenderLinkedValues(XmlExportContext context, PlotLegendValues values)
        {
            RenderLinkedValue(context, LegendType.Color, values?.Color);
            RenderLinkedValue(context, LegendType.Size, values?.Size);
            RenderLinkedValue(context, LegendType.Shape, values?.Shape);
        }

        private void RenderLinkedValue(XmlExportContext context, LegendType type, object value)
        {
            if (value == null)
            {
                return;
            }
            string strValue = Convert(value, context.XmlExportSettings.DefaultDateFormat);
            // The attribute name is the enum member name, such as "Color".
            context.Writer.WriteAttributeString(type.ToString(), strValue);
        }

        /// <summary>
        /// Builds the label in order: the converted LabelValue first; if that is empty, the
        /// grouping values joined with ";" (for example, ["A", 2] gives "A;2"); and for static
        /// members that are not categories, the name of the data series at StaticIndex replaces it
        /// when that series exists.
        /// </summary>
        private string GetLabel(XmlExportContext context, PlotMember item)
        {
            var label = Convert(item.LabelValue, context.XmlExportSettings.DefaultDateFormat);
            if (string.IsNullOrEmpty(label) && item.GroupingValues != null)
            {
                label = Convert(string.Join(";", item.GroupingValues), context.XmlExportSettings.DefaultDateFormat);
            }

            if (item.IsStatic && !item.Definition.IsCategory)
            {
                label = item.Plot.Definition.DataSeries.ElementAtOrDefault(item.Definition.StaticIndex)?.Name ?? label;
            }

            return label;
        }

        /// <summary>
        /// Type tests run in order. Primitive types go through XmlConvert, which uses
        /// culture-invariant XSD forms, so true gives "true" and 1.5 gives "1.5" whatever the
        /// current culture.
        /// </summary>
        private string Convert(object value, string defaultDateFormat)
        {
            if (value is bool)
            {
                return XmlConvert.ToString((bool)value);
            }
            if (value is byte)
            {
                return XmlConvert.ToString((byte)value);
            }
            if (value is char)
            {
                return XmlConvert.ToString((char)value);
            }
            if (value is DateTime)
            {
                // With no default format, the date is serialized in
                // XmlDateTimeSerializationMode.Local. Otherwise the default format is applied as a
                // custom format string.
                if (string.IsNullOrEmpty(defaultDateFormat))
                {
                    return XmlConvert.ToString((DateTime)value, XmlDateTimeSerializationMode.Local);
                }
                return XmlConvert.ToString((DateTime)value, defaultDateFormat);
            }
            if (value is decimal)
            {
                return XmlConvert.ToString((decimal)value);
            }
            if (value is double)
            {
                return XmlConvert.ToString((double)value);
            }
            if (value is Guid)
            {
                return XmlConvert.ToString((Guid)value);
            }
            if (value is short)
            {
                return XmlConvert.ToString((short)value);
            }
            if (value is int)
            {
                return XmlConvert.ToString((int)value);
            }
            if (value is long)
            {
                return XmlConvert.ToString((long)value);
            }
            if (value is sbyte)
            {
                return XmlConvert.ToString((sbyte)value);
            }
            if (value is float)
            {
                return XmlConvert.ToString((float)value);
            }
            if (value is TimeSpan)
            {
                return XmlConvert.ToString((TimeSpan)value);
            }
            if (value is ushort)
            {
                return XmlConvert.ToString((ushort)value);
            }
            if (value is uint)
            {
                return XmlConvert.ToString((uint)value);
            }
            if (value is ulong)
            {
                return XmlConvert.ToString((ulong)value);
            }
            // Other formattable values, such as enums, use the general format with the invariant
            // culture. Strings reach the IConvertible branch below and come back unchanged.
            if (value is IFormattable)
            {
                return ((IFormattable)value).ToString(null, CultureInfo.InvariantCulture);
            }
            if (value is IConvertible)
            {
                return ((IConvertible)value).ToString(CultureInfo.InvariantCulture);
            }
            // Byte arrays are neither IFormattable nor IConvertible, so they reach this check and
            // give null.
            if (value is byte[])
            {
                return null;
            }
            // Any remaining object falls back to Convert.ToString with the invariant culture. Null
            // gives null.
            if (value != null)
            {
                return System.Convert.ToString(value, CultureInfo.InvariantCulture);
            }
            return null;
        }

        /// <summary>
        /// Holds the Color, Size and Shape legend values for one point, written by
        /// RenderLinkedValues.
        /// </summary>
        private class PlotLegendValues
        {
            public object Color { get; set; }

            public object Size { get; set; }

            public object Shape { get; set; }
        }
    }
}
