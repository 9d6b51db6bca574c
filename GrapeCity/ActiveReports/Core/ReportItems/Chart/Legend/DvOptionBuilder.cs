/*
 * Turns a report chart definition into an options object for a charting engine. The object holds
 * chart settings (palette, header, footer, plot areas), one plot definition per report plot, and
 * one data set per plot. CreateDvOption first builds every plot's encodings from its data series,
 * groupings and legend series. It then attaches the rows from ChartDataBuilder to the plots by
 * position. Last, it runs the post-processing passes in a fixed order. The helper extension
 * methods turn data values and expressions into field-name strings, escaping the characters that
 * field strings use as separators.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using AxisType = GrapeCity.DataVisualization.Options.AxisType;
using Group = GrapeCity.DataVisualization.Options.Group;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class DvOptionBuilder
    {
        /// <summary>
        /// Maps each report plot type to an engine plot type string, and several types share one
        /// string (Pie, Pyramid, Funnel, Gantt and Gauge all give "Bar"). Every value here is also
        /// a PlotType member name, and TrimLogarithmicAxesPlots relies on that when it parses the
        /// strings back with Enum.Parse. A type missing from this table makes the indexer in
        /// CreateDvOption throw KeyNotFoundException.
        /// </summary>
        private static readonly Dictionary<PlotType, string> PlotTypeMap = new Dictionary<PlotType, string>
        {
            { PlotType.Column, "Bar" },
            { PlotType.Bar, "Bar" },
            { PlotType.Line, "Line" },
            { PlotType.Pie, "Bar" },
            { PlotType.Area, "Area" },
            { PlotType.Pyramid, "Bar" },
            { PlotType.Funnel, "Bar" },
            { PlotType.Scatter, "Scatter" },
            { PlotType.Bubble, "Scatter" },
            { PlotType.Gantt, "Bar" },
            { PlotType.Candlestick, "Candlestick" },
            { PlotType.HighLowClose, "HighLowOpenClose" },
            { PlotType.HighLowOpenClose, "HighLowOpenClose" },
            { PlotType.PolarColumn, "Bar" },
            { PlotType.PolarBar, "Bar" },
            { PlotType.RadarArea, "Area" },
            { PlotType.RadarBubble, "Scatter" },
            { PlotType.RadarScatter, "Scatter" },
            { PlotType.RadarLine, "Line" },
            { PlotType.RangeArea, "Area" },
            { PlotType.RangeBar, "Bar" },
            { PlotType.RangeColumn, "Bar" },
            { PlotType.Gauge, "Bar" },
        };
        /// <summary>
        /// Builds the plots in report order, fills in their data by index, then post-processes the
        /// whole object. forExport is passed through to the header, footer, plot area, plot config
        /// and rule builders.
        /// </summary>
        public static ChartOptions2 CreateDvOption(IChart reportChart, bool forExport = false)
        {
            var configOption = new ChartConfigOptionImpl
            {
                palette = PaletteBuilder.GetPallete(reportChart),
                header = HeaderFooterBuilder.GetHeader(reportChart.Header, forExport),
                footer = HeaderFooterBuilder.GetFooter(reportChart.Footer, forExport),
                plotAreas = PlotAreaOptions.GetPlotAreaOptions(reportChart, forExport)
            };
            // Index i of this list must match index i of the data values built below, because the
            // data loop assigns plots[i].data by position.
            var plots = new List<PlotConfig3>();
            foreach (var reportPlot in reportChart.Plots)
            {
                var dvPlot = new PlotDefinition
                {
                    type = PlotTypeMap[reportPlot.Type],
                    name = reportPlot.Name.Trim()
                };
                dvPlot.encodings = new ChartEncodingsOptions
                {
                    values = GetEncodingValues(reportChart, reportPlot.Definition.DataSeries, reportPlot),
                    category = GetCategory(reportPlot.Definition.CategoryGroupings),
                    details = GetDetails(reportPlot),
                    text = GetText(reportPlot.Definition.DataSeries, reportPlot.Definition.CategoryGroupings),
                    tooltip = GetTooltip(reportPlot.Definition.DataSeries),
                };
                dvPlot.config = PlotConfigOptions.GetPlotConfigOptions(reportPlot, forExport);
                dvPlot.config.rules = RuleBuilder.CreateRules(reportChart, reportPlot,
                    (IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService)), forExport);

                var sizeEncoding = reportPlot.Definition.SizeSeries;
                // GetDetails returns null when no series grouping qualifies, so detail is null
                // here and the SeriesGroups legend mode then produces no size field.
                var detail = dvPlot.encodings.details?.FirstOrDefault()?.field;
                var sizeField = GetLegendFieldName(sizeEncoding, detail);
                if (!string.IsNullOrEmpty(sizeField))
                {
                    dvPlot.encodings.size = new CategoryAggregateOptions
                    {
                        field = sizeField
                    };
                }

                var shapeEncoding = reportPlot.Definition.ShapeSeries;
                detail = dvPlot.encodings.details?.FirstOrDefault()?.field;
                var shapeField = GetLegendFieldName(shapeEncoding, detail);
                if (!string.IsNullOrEmpty(shapeField))
                {
                    dvPlot.encodings.shape = new ValueAggregateOptions
                    {
                        field = shapeField
                    };
                }

                var colorEncoding = reportPlot.Definition.ColorSeries;
                detail = dvPlot.encodings.details?.FirstOrDefault()?.field;
                var colorField = GetLegendFieldName(colorEncoding, detail);
                // DataValues mode replaces any computed field with "VALUESNAME". The next line
                // also forces "VALUESNAME" for a Gauge plot in any mode except None, so a Gauge in
                // SeriesGroups mode still gets "VALUESNAME".
                colorField = reportPlot.Definition.ColorSeries.Mode == LegendMode.DataValues ? "VALUESNAME" : colorField;
                colorField = (reportPlot.Type == PlotType.Gauge && reportPlot.Definition.ColorSeries.Mode != LegendMode.None) ? "VALUESNAME" : colorField;
                if (!string.IsNullOrEmpty(colorField))
                {
                    dvPlot.encodings.color = new AggregatedLegend
                    {
                        field = colorField
                    };
                }
                plots.Add(dvPlot);
            }
            var categories = new List<List<string>>();
            // The out parameter replaces the empty list made above. categories holds one list of
            // category strings per plot.
            var dataValues = ChartDataBuilder.BuildPlotData(reportChart.Plots, reportChart, out categories);
            var dataSets = new List<IDataSet>();
            // A custom palette is adjusted only when each category list is empty or has one more
            // entry than the palette. For example, with 3 colors and categories A,
            // StubLegendValueHidden, B, C (4 entries), the stub sits at index 1. An empty color is
            // then inserted at index 1, so the palette grows to 4 and each color still lines up
            // with its category.
            if (reportChart.Palette == ChartPalette.Custom && categories.All(x => x.Count == 0 || x.Count == configOption.palette.Count + 1))
            {
                var index = categories.First().IndexOf("StubLegendValueHidden");
                if (index != -1)
                {
                    configOption.palette.Insert(index, new PaletteOptions { color = ChartUtility.CreateColorOption(string.Empty) });
                }
            }
            for (var i = 0; i < dataValues.Count; i++)
            {
                // Data sets are named PlotIndex0, PlotIndex1 and so on, and each plot's data
                // property points at its set by that name.
                var plotname = "PlotIndex" + i;
                plots[i].data = plotname;
                var valuesData = new DataSeriesOptions
                {
                    Name = plotname,
                    values = new List<object>(dataValues[i])
                };
                dataSets.Add(valuesData);
            }
            // "u" is the .NET universal sortable date/time pattern, and every data set gets it as
            // its only date format.
            dataSets.ForEach(t => t.dateFormats = new List<string>() { "u" });

            var dvOptions = new ChartOptions2
            {
                config = configOption,
                plots = plots,
                Data = dataSets
            };
            PostProcessOptions(reportChart, dvOptions);
            return dvOptions;
        }

        /// <summary>
        /// The order matters. The axis plot lists are filtered before unassigned plots are added to
        /// the first X and Y axes. The unpivot pass comes last because it replaces encodings the
        /// earlier passes do not read.
        /// </summary>
        private static void PostProcessOptions(IChart reportChart, ChartOptions2 dvOptions)
        {
            TrimGaugePlotData(reportChart, dvOptions);
            TrimLogarithmicAxesPlots(dvOptions);
            TrimLineAxesPlots(dvOptions);
            ApplyPlotTransformations(reportChart, dvOptions);
        }

        /// <summary>
        /// Runs only when the first report plot is a Gauge whose value encodings are null or empty.
        /// It gives that plot a stub value field named after the chart, for example
        /// "Chart1Plot0StubValue1" for a chart named Chart1. It then adds that key with value 0 to
        /// every record of every data set.
        /// </summary>
        private static void TrimGaugePlotData(IChart reportChart, ChartOptions2 dvOptions)
        {
            if (reportChart.Plots?.Count > 0 && reportChart.Plots[0].Type == PlotType.Gauge)
            {
                if (dvOptions.plots[0].encodings.values == null || dvOptions.plots[0].encodings.values?.Count == 0)
                {
                    dvOptions.plots[0].encodings.values = new List<ChartAxis2> { new DataFieldOption2 { field = reportChart.Name + "Plot0StubValue1" } };

                    dvOptions.Data.ForEach(a =>
                    {
                        a.values = a.values ?? new List<object>();
                        // An empty data set gets a single record that holds only the stub value,
                        // so the gauge still has one row to draw.
                        if (a.values.Count == 0)
                        {
                            a.values = new List<object> { new Dictionary<string, object> { { reportChart.Name + "Plot0StubValue1", 0 } } };
                        }
                        else
                        {
                            a.values.ForEach(item =>
                            {
                                var record = item as Dictionary<string, object>;
                                // The key is added only when it is missing, so a record that
                                // already has the stub key keeps its value.
                                if (!record.ContainsKey(reportChart.Name + "Plot0StubValue1"))
                                {
                                    record.Add(reportChart.Name + "Plot0StubValue1", 0);
                                }
                            });
                        }
                    });
                }
            }
        }

        /// <summary>
        /// Only the first plot area is examined. Any plot named on no X axis is appended to the
        /// first X axis, and any plot named on no Y axis is appended to the first Y axis. If there
        /// is no axis of a direction, plots missing from that direction stay unassigned.
        /// </summary>
        private static void TrimLineAxesPlots(ChartOptions2 dvOptions)
        {
            var plotsName = dvOptions.plots.Select(x => x.name);
            var axisY = dvOptions.config.plotAreas[0].axes.Where(a => a.type == AxisType.Y);
            var axisX = dvOptions.config.plotAreas[0].axes.Where(a => a.type == AxisType.X);
            var axisXPlots = plotsName.Where(plotname => !axisX.Any(x => x.plots.Contains(plotname)));
            var axisYPlots = plotsName.Where(plotname => !axisY.Any(x => x.plots.Contains(plotname)));
            var xAxis = axisX.FirstOrDefault();
            var yAxis = axisY.FirstOrDefault();
            if (xAxis != null)
            {
                xAxis.plots = xAxis.plots ?? new List<string>();
                xAxis.plots.AddRange(axisXPlots);
            }
            if (yAxis != null)
            {
                yAxis.plots = yAxis.plots ?? new List<string>();
                yAxis.plots.AddRange(axisYPlots);
            }
        }

        /// <summary>
        /// For every axis in every plot area, drops the plot names that match no built plot. On Y
        /// axes it then adds a YLinearScalePolicyV1 ScalePolicy plugin when any remaining plot has
        /// engine type Candlestick or HighLowOpenClose. It appends to the existing plugin list and
        /// never clears it.
        /// </summary>
        private static void TrimLogarithmicAxesPlots(ChartOptions2 dvOptions)
        {
            var plotsNames = dvOptions.plots.Select(x => x.name);
            var axes = dvOptions.config.plotAreas.SelectMany(x => x.axes);
            foreach (var axis in axes)
            {
                axis.plots = axis.plots.Where(plot => plotsNames.Contains(plot)).ToList();
                if (axis.type == AxisType.Y)
                {
                    // plot.type holds the engine string from PlotTypeMap, so a HighLowClose report
                    // plot parses back as HighLowOpenClose and also gets the plugin.
                    var containPlotTypes = dvOptions.plots.Where(plot => axis.plots.Contains(plot.name)).Select(plot => (PlotType)Enum.Parse(typeof(PlotType), plot.type));
                    axis.plugins = axis.plugins ?? new List<IPlugin>();
                    axis.plugins.AddRange(containPlotTypes.Where(type => type == PlotType.Candlestick || type == PlotType.HighLowOpenClose).Any()
                        ? new List<IPlugin>() { new ChartPluginOptions() { type = "ScalePolicy", name = "YLinearScalePolicyV1" } }
                        : new List<IPlugin>());
                }
            }
        }

        /// <summary>
        /// Adds one unpivot transform for each built plot whose report plot has ApplyDataTransform
        /// set. The transform list is reset even when no plot qualifies, so the output always has a
        /// non-null, possibly empty, transform list.
        /// </summary>
        private static void ApplyPlotTransformations(IChart reportChart, ChartOptions2 dvOptions)
        {
            var unpivotPlots = reportChart.Plots.Where(x => x.Definition.ApplyDataTransform).ToList();
            var plots = dvOptions.plots.Where(x => unpivotPlots.Any(plot => plot.Name.Trim() == x.name)).ToList();
            dvOptions.transform = new List<ITransform>();
            plots.ForEach(plot =>
            {
                //create unpivot transform
                var values = plot.encodings.values?.Select(x => ((DataFieldOption2)x).field).ToList();
                if (values == null || values.Count == 0)
                {
                    return;
                }
                // The value field names are joined with no separator to form the output value
                // field. For example, "A" and "B" give "AB". A plot without value fields was
                // skipped above, so Aggregate never sees an empty list.
                var unpivotFields = values.Aggregate((a, b) => a + b);
                // The plot reads the transform output instead of its own data set, for example
                // "unpivotDataP1" for a plot named P1.
                var outputAs = "unpivotData" + plot.name;
                var category = ChartUtility.GetUnpivotName(plot.name);
                plot.data = outputAs;
                // The transform turns each listed value field into a row. The source field name
                // goes into the category column and its value goes into the combined value column.
                // The encodings below are then rewritten to read those two columns.
                var unpivotTransform = new TransformOptions
                {
                    category = new FieldMappingOptions { fieldAs = category, From = values },
                    valueFieldAs = unpivotFields,
                    outputAs = outputAs
                };

                //after unpivot transform, unpivotField become a new dimension. 
                plot.encodings.values = new List<ChartAxis2> { new DataFieldOption2 { field = unpivotFields } };
                //Modify details
                plot.encodings.details = new List<IGroupSort>
                {
                    new SortGroupingOptions { field = category, group = Group.Stack }
                };
                //Modify color
                plot.encodings.color = new AggregatedLegend { field = string.IsNullOrEmpty(plot.encodings.color?.field) ? null : category };
                // The combined value field is appended to any existing label fields, so labels
                // show the unpivoted values.
                plot.encodings.text = plot.encodings.text ?? new List<IAliasAggregate>();
                plot.encodings.text.Add(new TextEncoding { field = unpivotFields });

                // Transforms are added in the order the plots appear in the options.
                dvOptions.transform.Add(unpivotTransform);
            });
        }

        /// <summary>
        /// Produces one value encoding per data series that has at least one value, and the
        /// encoding's shape depends on the plot type. Financial and range types need at least two
        /// values, and a series with fewer adds nothing. The result is in series order, so plot
        /// value positions follow the report's series order.
        /// </summary>
        private static List<ChartAxis2> GetEncodingValues(IChart reportChart, DataSeriesCollection dataSeries, IPlot plot)
        {
            var encodingValues = new List<ChartAxis2>();
            foreach (var series in dataSeries)
            {
                if (series.Values.Count == 0)
                {
                    continue;
                }
                // Candlestick and HighLowOpenClose share the four-value high, low, open, close
                // layout.
                if (plot.Type == PlotType.Candlestick
                    || plot.Type == PlotType.HighLowOpenClose
                    )
                {
                    if (series.Values.Count >= 2)
                    {
                        encodingValues.Add(new StockField
                        {
                            field = GetFinancialValuesTransformField(series, (IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService)))
                        });
                    }
                }
                else if (plot.Type == PlotType.HighLowClose)
                {
                    // HighLowClose uses the three-value layout that has no open value.
                    if (series.Values.Count >= 2)
                    {
                        encodingValues.Add(new StockField
                        {
                            field = GetFinancialBarValuesTransformField(series, (IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService)))
                        });
                    }
                }
                else if (plot.Type == PlotType.Gantt
                    || plot.Type == PlotType.RangeArea
                    || plot.Type == PlotType.RangeBar
                    || plot.Type == PlotType.RangeColumn
                    )
                {
                    if (series.Values.Count >= 2)
                    {
                        encodingValues.Add(new RangeAggregateOption
                        {
                            field = GetRectDataTransformField(series, (IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService))) 
                        });
                    }
                }
                else if (plot.Definition.IsXYType())  //xy type
                {
                    // The X field name and the Y caption are joined with a comma, for example
                    // parts "x" and "y" give "x,y". This is one reason SanitizeName escapes commas
                    // inside names.
                    var fields = new[] { ChartUtility.GetXFieldEncodingName(series.Values.First().Value.GetDisplayText(true)), series.Values[1].GetDataValueCaption((IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService))) };
                    encodingValues.Add(new DataFieldOption2
                    {
                        field =  string.Join(",", fields)
                    });
                }
                else if (!plot.Definition.IsXYType() && plot.Definition.IsXYSupported)  //scatter
                {
                    // XY-capable plots that are not in XY mode use the second value's caption as
                    // the field when it exists, and otherwise the first value's caption.
                    var field = series.Values.First().GetDataValueCaption((IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService)));
                    if (series.Values.Count > 1)
                    {
                        field = series.Values[1].GetDataValueCaption((IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService)));
                    }
                    encodingValues.Add(new DataFieldOption2
                    {
                        field = field
                    });
                }
                else  //normal type
                {
                    var field = series.Values.First().GetDataValueCaption((IExpressionEvaluatorService) reportChart.GetService(typeof(IExpressionEvaluatorService)));
                    encodingValues.Add(new DataFieldOption2
                    {
                        field = field
                    });
                }
            }

            return encodingValues;
        }

        /// <summary>
        /// Gives a null data value an empty string. A constant caption gives its display text. An
        /// expression caption is evaluated when a service is given, and an empty or null result
        /// falls back to the caption's display text. With no caption, or an expression caption but
        /// no service, the value's own display text is used.
        /// </summary>
        internal static string GetDataValueCaption(this DataValue dataValue, IExpressionEvaluatorService expressionService, bool trim = true, bool keepNull = false)
        {
            if (dataValue == null)
            {
                return string.Empty;
            }
            if (!dataValue.Caption.IsNullOrEmpty())
            {
                if (dataValue.Caption.IsConstant)
                {
                    return dataValue.Caption.GetDisplayText(trim).Trim();
                }
                else if (expressionService != null)
                {
                    var high = EvaluateCaption((string)dataValue.Caption, expressionService);
                    return !string.IsNullOrEmpty(high) ? high.Trim() : dataValue.Caption.GetDisplayText(trim).Trim();
                }
            }
            return dataValue.Value.GetDisplayText(trim).Trim();
        }


        /// <summary>
        /// An expression that evaluates to an error gives an empty string, and a null result gives
        /// null. The caller treats both as a reason to fall back. A non-expression is evaluated as
        /// a constant.
        /// </summary>
        public static string EvaluateCaption(string caption, IExpressionEvaluatorService expressionService)
        {
            var info = ExpressionInfo.FromString(caption);
            if (info.IsExpression)
            {
                var value = expressionService.Evaluate(info);
                if (value is VariantError) //skip error
                {
                    return string.Empty;
                }
                if (value == null)
                {
                    return null;
                }
                return value.ToString();
            }
            return info.EvalConst().ToString();
        }

        internal static string GetDisplayText(this ExpressionInfo expression, bool trim = true)
        {
            return expression.GetDisplayName().SanitizeName(trim);
        }

        /// <summary>
        /// Trims the text, and when trim is true also escapes the separator characters with a
        /// backslash, so "a,b" becomes "a\,b". The escaping keeps a name from being split on the
        /// comma used in XY fields or the "&gt;" used between category levels.
        /// </summary>
        internal static string SanitizeName(this string unstripedExpressionValue, bool trim = true)
        {
            unstripedExpressionValue = unstripedExpressionValue.Trim();
            // With trim false the text is trimmed but left unescaped.
            if (!trim)
                return unstripedExpressionValue;
            return Regex.Replace(unstripedExpressionValue, @"[,>:|]", m => @"\" + m.Value); //replace "," ">" ":" "|" with "\\," "\\>" "\\:" "\\|"
        }

        /// <summary>
        /// Walks the series groupings in reverse order and keeps those whose group expressions are
        /// all non-empty expressions. It joins their display texts with no separator, so groupings
        /// with texts "x" then "y" give "yx". It returns null rather than an empty list, and
        /// CreateDvOption's null-conditional reads depend on that.
        /// </summary>
        private static List<IGroupSort> GetDetails(IPlot plot)
        {
            var details = new List<IGroupSort>();
            var detailValue = string.Join("", plot.Definition.SeriesGroupings.AsEnumerable().Reverse().Where(x => x.Grouping.GroupExpressions.Count > 0 && x.Grouping.GroupExpressions.All(a => a.IsExpression && !a.IsEmptyString)).Select(x => string.Join("", x.Grouping.GroupExpressions.Select(e => e.GetDisplayText(true)))));
            if (!string.IsNullOrEmpty(detailValue))
            {
                // Overlapped series stack within one category, and any other arrangement places
                // the series side by side.
                var detail = new SortGroupingOptions
                {
                    field = ChartUtility.GetDetailFieldName(detailValue),
                    group = plot.Config.SeriesArrangement == SeriesArrangement.Overlap ? Group.Stack : Group.BrotherBrother
                };
                details.Add(detail);
            }
            return details.Count > 0 ? details : null;
        }

        /// <summary>
        /// Takes each qualifying grouping's first group expression as a category field and joins
        /// the fields with "&gt;", for example "c1&gt;c2" for nested levels.
        /// </summary>
        private static DimensionOptions GetCategory(CategoryGroupingCollection categoryGroupings)
        {
            var category = categoryGroupings.Where(x => x.Grouping.GroupExpressions.Count > 0 && x.Grouping.GroupExpressions.All(a => a.IsExpression && !a.IsEmptyString)).Select(x => ChartUtility.GetCategoryFieldName(x.Grouping.GroupExpressions.First().GetDisplayText(true)));
            // With no qualifying grouping, the first grouping with a non-empty name supplies the
            // field. If none has a name, the field is null.
            if (!category.Any())
            {
                var categoryField = new DimensionOptions();
                categoryField.@field = categoryGroupings.Where(x => !string.IsNullOrEmpty(x.Grouping.Name)).FirstOrDefault()?.Grouping?.Name?.SanitizeName(true);
                return categoryField;
            }
            return new DimensionOptions
            {
                @field = string.Join(">", category)
            };
        }

        /// <summary>
        /// Adds one tooltip field per series with a non-empty tooltip, and returns an empty list,
        /// not null, when there are none.
        /// </summary>
        private static List<IAliasAggregate> GetTooltip(DataSeriesCollection series)
        {
            var tooltip = new List<IAliasAggregate>();
            foreach (var serie in series)
            {
                if (!serie.ToolTip.Value.IsNullOrEmpty())
                {
                    tooltip.Add(new TextEncoding
                    {
                        field = ChartUtility.GetToolTipEncodingName(serie.ToolTip)
                    });
                }
            }
            return tooltip;
        }

        /// <summary>
        /// Adds a label field for each series with a label. When any category grouping has a label,
        /// every grouping contributes one field.
        /// </summary>
        private static List<IAliasAggregate> GetText(DataSeriesCollection series, CategoryGroupingCollection categoryGroupings)
        {
            var text = new List<IAliasAggregate>();
            foreach (var serie in series)
            {
                if (!serie.Label.Value.IsNullOrEmpty())
                {
                    text.Add(new TextEncoding
                    {
                        field = ChartUtility.GetLabelEncodingName(serie.Label)
                    });
                }
            }
            if (categoryGroupings.Any(x => !x.Label.IsNullOrEmpty()))
            {
                foreach (var grouping in categoryGroupings)
                {
                    // A labeled grouping is named from its label's hash code as a string. An
                    // unlabeled grouping falls back to its first group expression's category
                    // field.
                    var field = !grouping.Label.IsNullOrEmpty() ? ChartUtility.GetCategoryLabelName(grouping.Label.GetHashCode().ToString()) : ChartUtility.GetCategoryFieldName(grouping.Grouping.GroupExpressions.FirstOrDefault().GetDisplayText(true));
                    if (field != null)
                    {
                        text.Add(new TextEncoding
                        {
                            field = field
                        });
                    }
                }
            }
            return text;
        }

        /// <summary>
        /// The first value is the lower bound and the second is the upper bound. The caller has
        /// already checked that there are at least two values.
        /// </summary>
        private static IRangeBounds GetRectDataTransformField(DataSeries series, IExpressionEvaluatorService expressionService)
        {
            var step = series.Values[0];
            var count = series.Values[1];
            return new BoundsOption
            {
               lower = step.GetDataValueCaption(expressionService, true, false),
               upper = count.GetDataValueCaption(expressionService, true, false),
            };
        }

        /// <summary>
        /// The value order is high, low, open, close, which differs from the order the properties
        /// are set in. An open or close that is absent or has an empty value becomes null.
        /// </summary>
        private static IHighLowValues GetFinancialValuesTransformField(DataSeries series, IExpressionEvaluatorService expressionService)
        {
            var yHigh = series.Values[0];
            var yLow = series.Values[1];
            var yOpen = series.Values.Count > 2 ? series.Values[2].Value.IsNullOrEmpty() ? null : series.Values[2] : null;
            var yClose = series.Values.Count > 3 ? series.Values[3].Value.IsNullOrEmpty() ? null : series.Values[3] : null;
            return new OhlcDataOption
            {
                Low = yLow.GetDataValueCaption(expressionService, true, true),
                High = yHigh.GetDataValueCaption(expressionService, true, true),
                Open = yOpen != null ? yOpen.GetDataValueCaption(expressionService, true, true) : null,
                close = yClose != null ? yClose.GetDataValueCaption(expressionService, true, true) : null
            };
        }

        /// <summary>
        /// Same as the financial layout above but without an open value, so the third value is the
        /// close.
        /// </summary>
        private static IHighLowValues GetFinancialBarValuesTransformField(DataSeries series, IExpressionEvaluatorService expressionService)
        {
            var yHigh = series.Values[0];
            var yLow = series.Values[1];
            var yClose = series.Values.Count > 2 ? series.Values[2].Value.IsNullOrEmpty() ? null : series.Values[2] : null;
            return new OhlcDataOption
            {
                Low = yLow.GetDataValueCaption(expressionService, true, true),
                High = yHigh.GetDataValueCaption(expressionService, true, true),
                close = yClose != null ? yClose.GetDataValueCaption(expressionService, true, true) : null
            };
        }

        /// <summary>
        /// None mode gives no field, and SeriesGroups mode reuses the detail field, which may be
        /// null. DataValues mode uses the legend field's display text, or null when the field is
        /// empty. That text is swapped for the detail field when its detail name matches the detail
        /// field.
        /// </summary>
        private static string GetLegendFieldName(LegendSeries legend, string detail)
        {
            if (legend.Mode == LegendMode.None)
            {
                return null;
            }
            else if (legend.Mode == LegendMode.SeriesGroups)
            {
                return detail;
            }
            //legend.Mode == LegendMode.DataValues
            var fieldName = !legend.Field.IsNullOrEmpty() ? legend.Field.GetDisplayText() : null;
            if (fieldName != null && ChartUtility.GetDetailFieldName(fieldName) == detail)
            {
                return detail;
            }
            return fieldName;
        }
    }
}
