/*
 * Converts a legacy chart series definition (ChartSeries5) into a Definition.Plot for the chart
 * renderer. Convert drives the process. It builds the plot settings with GetConfig and works out
 * the plot type and series arrangement. It then fills data series, category groupings and series
 * groupings from the series' encodings, and after that sets up the color, shape and size legends.
 * Finally it fills missing captions for multi-value XY and range series, then copies actions,
 * label text and tooltips onto each data series. CollectAction, CollectText and CollectTooltip do
 * nothing when result.DataSeries is empty, so they must run after GetDataSeries has filled it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;
    using System.Collections.ObjectModel;
    using System.Linq;
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
    using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;
    using GrapeCity.ActiveReports.PageReportModel;
    using GrapeCity.ActiveReports.Rdl.Tools;
    using GrapeCity.Enterprise.Data.DataEngine.Expressions;
    using GrapeCity.Enterprise.Data.Expressions;

    static class PlotConverter
    {
        /// <summary>
        /// Returns null for a null plot. Otherwise the steps run in a fixed order: the Gantt switch
        /// runs before the caption fix-up, which reads result.Type, and the UnpivotData override
        /// runs after the legend setup so that it wins.
        /// </summary>
        public static Definition.Plot Convert(ChartSeries5 plot)
        {
            if (plot != null)
            {
                Definition.Plot result = new Definition.Plot()
                {
                    Config = GetConfig(plot.Config), Name = plot.Name,
                    Type = ChartConverter3.ConvertPlotType(plot.Type, plot.PlotChartType)
                };
                
                // Only the first detail grouping decides the arrangement. With no details the
                // converter receives GroupType.None.
                result.Config.SeriesArrangement = ChartConverter3.ConvertArrangement(plot.Encodings.Details.FirstOrDefault()?.Group
                    ?? AggregatedField.DetailGrouping.GroupType.None);
                // For the legacy Pie type, only pie, pyramid and funnel charts have Block
                // arrangement replaced by Stack. Other chart kinds under that type keep Block.
                if (plot.Type == Legacy.Definition.PlotType.Pie && result.Config.SeriesArrangement == Definition.Arrangement.Block)
                {
                    if (plot.PlotChartType == PlotChartType.Pie || plot.PlotChartType == PlotChartType.Pyramid || plot.PlotChartType == PlotChartType.Funnel)
                    {
                        result.Config.SeriesArrangement = Definition.Arrangement.Stack;
                    }
                }
                // A complex value field with exactly two items is a paired range value, such as
                // lower/upper. If the converted type's enum name does not contain "Range", the
                // plot becomes a Gantt. For example, a Bar with two items turns into Gantt, while
                // RangeBar stays RangeBar.
                ComplexField dataFields = plot.Encodings.Values.FirstOrDefault()?.Field as ComplexField;
                if (dataFields != null && dataFields.Items.Count == 2 && result.Type != Definition.PlotType.Gantt)
                {
                    if (result.Type.ToString().Contains("Range") == false)
                    {
                        result.Type = Definition.PlotType.Gantt;
                    }
                }
                // Series groupings must be filled here, because the color legend logic below
                // checks SeriesGroupings.Count for pie-family plots.
                result.DataSeries.AddRange(GetDataSeries(plot.Encodings.Values, plot));
                result.CategoryGroupings.AddRange(GetCategoryGroups(plot.Encodings.Category, plot));
                result.SeriesGroupings.AddRange(GetSeriesGroups(plot.Encodings.Details, plot));
                // Each legend encoding is looked up by its first field item only.
                // visibilityOptions is the first series-grouping expression, which
                // GroupsMatchingFields compares against color and shape.
                var color = plot.Encodings.Color?.Field?.Items.FirstOrDefault()?.Value;
	            var shape = plot.Encodings.Shape?.Field?.Items.FirstOrDefault()?.Value;
	            var visibilityOptions = plot.Encodings.Details?.FirstOrDefault()?.Field?.Items.FirstOrDefault()?.Value;
	            // The literal "VALUESNAME" as the first color item switches the color legend to
	            // DataValues. Only the encoding's action is taken; the aggregated field is ignored
	            // in this mode.
	            if (plot.Encodings.Color?.Field?.Items.FirstOrDefault()?.Value == "VALUESNAME")
	            {
		            result.ColorSeries.Mode = LegendMode.DataValues;
		            // A color aggregate of None is treated as List before the field is converted.
		            var cAggregate = plot.Encodings.Color.Aggregate == AggregateType.None ? AggregateType.List : plot.Encodings.Color.Aggregate;
		            var bColor     = ConvertLegend(plot.Encodings.Color, cAggregate);
		            result.ColorSeries.Action = bColor.Item1;
	            }
	            else
	            {
		            // When the color field has the same expression text as the series grouping,
		            // the legend reuses the series groups. Otherwise the plot's current mode is
		            // kept for now and replaced further down.
		            result.ColorSeries.Mode   = GroupsMatchingFields(color, visibilityOptions) ? LegendMode.SeriesGroups : result.ColorSeries.Mode;
		            var cAggregate            = plot.Encodings.Color.Aggregate == AggregateType.None ? AggregateType.List : plot.Encodings.Color.Aggregate;
		            var bColor                = ConvertLegend(plot.Encodings.Color, cAggregate);
		            result.ColorSeries.Action = bColor.Item1;
		            // Pie, pyramid and funnel plots without a series grouping get no color legend,
		            // even when a color field is set.
		            if ((result.Type == Definition.PlotType.Pie || result
		                                                .Type == Definition.PlotType.Pyramid || result
			                                                .Type == Definition.PlotType.Funnel) && result
			                .SeriesGroupings.Count == 0)
		            {
			            result.ColorSeries.Mode = LegendMode.None;
		            }
		            else
		            {
			            // Any mode other than SeriesGroups becomes Custom, driven by the color
			            // field converted with its aggregate (List when none was given).
			            if (result.ColorSeries.Mode != LegendMode.SeriesGroups)
			            {
				            result.ColorSeries.Field = bColor.Item2;
				            result.ColorSeries.Mode  = LegendMode.Custom;
			            }
		            }
	            }
	            // Shape follows the color pattern, with List as the default aggregate, but has no
	            // pie-family or VALUESNAME special cases.
	            var sAggregate = plot.Encodings.Shape.Aggregate == AggregateType.None ? AggregateType.List : plot.Encodings.Shape.Aggregate;
	            var bShape     = ConvertLegend(plot.Encodings.Shape, sAggregate);
	            result.ShapeSeries.Mode = GroupsMatchingFields(shape, visibilityOptions) ? LegendMode.SeriesGroups : result.ShapeSeries.Mode;
	            result.ShapeSeries.Action = bShape.Item1;
	            if (result.ShapeSeries.Mode != LegendMode.SeriesGroups)
	            {
		            result.ShapeSeries.Field = bShape.Item2;
		            result.ShapeSeries.Mode  = LegendMode.Custom;
	            }

	            // Size defaults to Sum instead of List and is never compared with the series
	            // grouping. The mode check therefore keeps only a SeriesGroups mode the new plot
	            // already carries; anything else becomes Custom.
	            var sizeAggregate = plot.Encodings.Size.Aggregate == AggregateType.None ? AggregateType.Sum : plot.Encodings.Size.Aggregate;
				var bSize = ConvertLegend(plot.Encodings.Size, sizeAggregate);
	            result.SizeSeries.Action = bSize.Item1;
	            if (result.SizeSeries.Mode != LegendMode.SeriesGroups)
	            {
		            result.SizeSeries.Field = bSize.Item2;
		            result.SizeSeries.Mode  = LegendMode.Custom;
	            }

	            // For XY, Gantt and range plots with several data series, empty captions are
	            // filled from the encoding's field display names. This gives each value a distinct
	            // legend caption.
	            if (result.IsXYType() || 
                    result.Type == Definition.PlotType.Gantt || 
                    result.Type == Definition.PlotType.RangeArea || 
                    result.Type == Definition.PlotType.RangeBar || 
                    result.Type == Definition.PlotType.RangeColumn)
                {
                    // A single series keeps the naming that GetDataSeries gave it.
                    if (result.DataSeries.Count > 1)
                    {
                        for (var index = 0; index < result.DataSeries.Count; index++)
                        {
                            var series = result.DataSeries[index];
                            if (series.Values.Count > 0 && series.Values[0].Caption.IsNullOrEmpty())
                            {
                                // The DataSeries index matches the Encodings.Values index because
                                // GetDataSeries creates exactly one series per value encoding, in
                                // order. The second value takes its name from the second field
                                // item.
                                var displayName = plot.Encodings.Values[index].GetFieldItems().FirstOrDefault()?.Value.GetDisplayName();
                                // CorrectDuplicateSeriesNames appends a count when the name is
                                // already used as a caption prefix. For example, a second "Sales"
                                // becomes "Sales1".
                                series.Values[0].Caption = CorrectDuplicateSeriesNames(displayName, result.DataSeries);
                            }
                            if (series.Values.Count > 1 && series.Values[1].Caption.IsNullOrEmpty())
                            {
                                var displayName = plot.Encodings.Values[index].GetFieldItems().Skip(1).FirstOrDefault()?.Value.GetDisplayName();
                                series.Values[1].Caption = CorrectDuplicateSeriesNames(displayName, result.DataSeries);
                            }
                            // The series name comes from the last value's caption, so in a
                            // two-value series the second caption names it.
                            series.Name = series.Values.Last().Caption.GetDisplayName();
                        }
                    }
                }
                // Unpivoted data drops all series groupings and forces the color legend into
                // DataValues, overriding the choice made above.
                if (plot.Config.UnpivotData)
                {
                    result.SeriesGroupings.Clear();
                    result.ColorSeries.Mode = LegendMode.DataValues;
                }
                

                // Actions, labels and tooltips go last because they iterate the finished
                // DataSeries. Text and tooltip templates may also refer to the resolved series
                // names.
                CollectAction(plot, result);
                CollectText(plot, result);
                CollectTooltip(plot, result);
                
                return result;
            }

            return null;
        }        

        /// <summary>
        /// Scalar settings are copied only when config is non-null. Custom labels, overlays and
        /// pointers are converted item by item with CollectionConverter, and each null item maps to
        /// null.
        /// </summary>
        private static PlotConfig GetConfig(SeriesConfig config)
        {
            var result = new PlotConfig();
            if (config != null)
            {
                // The Radial flag takes precedence over the configured axis mode.
                result.AxisMode = config.Radial ? AxisMode.Radial : ChartConverter3.ConvertAxisMode(config.AxisMode);
                result.Bar = BarSettingsConverter.Convert(config.Bar);
                result.BarLines = config.BarLines;
                // Only the bar-line border settings that are set and not inherited overwrite the
                // defaults of result.BarLineStyle.
                CopyBorderStyle(config.BarLineStyle.Border, result.BarLineStyle);
                result.ClippingMode = ChartConverter3.ConvertClippingMode(config.ClippingMode);
                result.InnerRadius = config.InnerRadius;
                result.LineAspect = ChartConverter3.ConvertLineAspect(config.LineAspect);                
                result.Offset = config.Offset;
                result.OverlappingLabels = ChartConverter3.ConvertOverlappingLabels(config.Text.OverlappingLabels);
                result.ShowNulls = ChartConverter3.ConvertShowNulls(config.ShowNulls);
                result.StartAngle = config.StartAngle;
                result.SwapAxes = config.SwapAxes;
                result.Sweep = config.Sweep;
            }
            result.CustomLabels.AddRange(CollectionConverter.Convert<GaugeLabel, CustomLabel>(config.CustomLabels, item =>
            {
                if (item != null)
                {
                    CustomLabel label = new CustomLabel()
                    {
                        OffsetX = item.OffsetX, OffsetY = item.OffsetY, Style = item.Style, Text = item.Text
                    };
                    return label;
                }
                return null;
            }));
            // Legacy enums are mapped two ways. An X axis becomes Category and any other axis
            // becomes Value. Only Absolute keeps its detail level; everything else is Relative.
            // Only Inline keeps its display; everything else is Ranges.
            result.Overlays.AddRange(CollectionConverter.Convert<OverlayDefinition2, Overlay>(config.Overlays, (Func<OverlayDefinition2, Overlay>)(item =>
            {
                if (item != null)
                {
                    Overlay overlay = new Overlay()
                    {
                        AggregateType = ChartConverter3.ConvertReferenceLineAggregateType(item.AggregateType),
                        Axis = item.Axis == Legacy.Definition.AxisType.X ? Definition.AxisType.Category : Definition.AxisType.Value,
                        BackwardForecastPeriod = item.BackwardForecastPeriod,
                        DetailLevel = item.DetailLevel == Legacy.Definition.DetailLevel.Absolute ? Definition.DetailLevel.Absolute : Definition.DetailLevel.Relative,
                        Display = item.Display == Legacy.Definition.DisplayType.Inline ? Definition.DisplayType.Inline : Definition.DisplayType.Ranges,
                        End = item.End,
                        Field = item.Field,
                        ForwardForecastPeriod = item.ForwardForecastPeriod,
                        Intercept = item.Intercept,
                        LegendLabel = item.LegendLabel,
                        Name = item.Name,
                        Order = item.Order,
                        Period = item.Period,
                        Start = item.Start,
                        Style = item.Style,
                        Type = ChartConverter3.ConvertOverlayType(item.Type)
                    };

                    // An overlay value is kept only when it is a string or a double; a double is
                    // stored through ToString. Values of any other type leave overlay.Value unset.
                    string val = item.Value as string;

                    if (val != null)
                    {
                        overlay.Value = val;
                    }

                    if (item.Value is double d)
                    {
                        overlay.Value = d.ToString();
                    }
                    return overlay;

                }
                return null;
            })));
            result.Pointers.AddRange(CollectionConverter.Convert<GaugeNeedle, Pointer>(config.Pointers, item =>
            {
                if (item != null)
                {
                    return new Pointer()
                    {
                        End = item.End, NeedlePinWidth = item.NeedlePinWidth, NeedleWidth = item.NeedleWidth, Style = item.Style
                    };
                }
                return null;
            }));
			
            // Unnamed overlays get "Overlay" plus their 1-based position. The counter also
            // advances past named overlays, so [unnamed, "Trend", unnamed] becomes Overlay1,
            // Trend, Overlay3.
            int count = 1;
            foreach (Overlay overlay in result.Overlays)
            {
                if (string.IsNullOrEmpty(overlay.Name))
                {
                    overlay.Name = "Overlay" + count.ToString();
                }
                count++;
            }
            return result;
        }

        /// <summary>
        /// Copies style, color and width one at a time, each only when it is set and not inherited.
        /// Otherwise the target keeps its own value.
        /// </summary>
        private static void CopyBorderStyle(Border source, Line target)
        {
            if (source.Style.IsEmptyString == false && source.Style.IsInheritedValue() == false)
            {
                // If the target rejects the style value and throws, "Solid" is used instead.
                try
                {
                    target.Style = source.Style;
                }
                catch
                {
                    target.Style = "Solid";
                }
            }

            if (!source.Color.IsEmptyString)
            {
                if (source.Color.IsInheritedValue() == false)
                {
                    target.Color = source.Color;
                }
            }

            if (source.Width.IsEmptyString == false && source.Width.IsInheritedValue() == false)
            {
                target.Width = source.Width;
            }
        }
        /// <summary>
        /// Builds exactly one DataSeries per value encoding, in order. A simple field yields up to
        /// two values. A two-item complex field yields a lower/upper pair, and other complex fields
        /// yield high/low/open/close values. A field of any other kind still gets an empty series.
        /// </summary>
        private static DataSeriesCollection GetDataSeries(Collection<AggregatedField> values, ChartSeries5 plot)
        {
            var result = new DataSeriesCollection();
            if (values != null && values.Count > 0)
            {
                // The plot type is converted again here rather than taken from the result, so the
                // Gantt switch in Convert does not affect these checks.
                var isScatter = IsScatterOrBubble(ChartConverter3.ConvertPlotType(plot.Type, plot.PlotChartType));
                var isLine = IsLineOrRadarLine(ChartConverter3.ConvertPlotType(plot.Type, plot.PlotChartType));
                // The new series is added to the collection before it is returned, so result.Count
                // already includes it. This count feeds the "Series{n}" placeholder and the
                // duplicate-name checks.
                Func<DataSeriesCollection, DataSeries> createSeries = collection =>
                {
                    var dataSeries = new DataSeries();
                    // Style and marker style are cloned, so changing one series does not touch the
                    // plot config or the other series.
                    dataSeries.Style = plot.Config.Style.Clone();
                    dataSeries.Opacity = plot.Config.Opacity;
                    dataSeries.Marker.Style = plot.Config.SymbolStyle.Clone();
                    dataSeries.Marker.Opacity = plot.Config.SymbolOpacity;
                    dataSeries.Marker.BorderOpacity = plot.Config.SymbolOpacity;
                    dataSeries.Marker.Size = plot.Config.SymbolSize;
                    dataSeries.Marker.Shape = (Definition.MarkerShape)plot.Config.SymbolShape;
                    // Scatter and bubble families always show markers; other types follow the
                    // Symbols flag.
                    dataSeries.Marker.Visible = isScatter || plot.Config.Symbols;
                    collection.Add(dataSeries);
                    // Inherited border and background colors are replaced with an empty string.
                    if (dataSeries.Style.BorderColor.Default.IsInheritedValue())
                    {
                        dataSeries.Style.BorderColor.Default = ExpressionInfo.EmptyString;
                    }
                    if (dataSeries.Style.BackgroundColor.IsInheritedValue())
                    {
                        dataSeries.Style.BackgroundColor = ExpressionInfo.EmptyString;
                    }
                    return dataSeries;
                };

                foreach (AggregatedField value in values)
                {
                    var series = createSeries(result);
                    if (value.Field is SimpleField dataField)
                    {
                        // Values without an aggregate are summed.
                        var aggregate = value.Aggregate == AggregateType.None
                            ? AggregateType.Sum
                            : value.Aggregate;
                        // Only the first two items of a simple field are used; further items are
                        // ignored.
                        foreach (var expr in dataField.Items.Take(2))
                        {
                            // An empty expression becomes a placeholder value with no caption. In
                            // the first series it is "Series1", because the count already includes
                            // the current series.
                            if (expr.Value.IsNullOrEmpty())
                            {
                                series.Values.Add(new DataValue()
                                {
                                    Value = $"Series{result.Count}",
                                });
                                continue;
                            }
                            var format = AggregateExpressionConverter.Convert(expr.Value, aggregate, null);
                            var caption = ResolveCaption(expr, result);
                            // A scatter or line plot with no category fields and more than one
                            // value item gets unaggregated values (AggregateType.None) instead of
                            // the default aggregate.
                            if ((isScatter || isLine) && plot.Encodings.Category.Field.Items?.Count == 0 && dataField.Items.Count > 1)
                            {
                                format = AggregateExpressionConverter.Convert(expr.Value, AggregateType.None, null);
                                caption = ResolveCaption(expr, result);
                            }
                            else if (plot.PlotChartType == PlotChartType.Pie ||
                                plot.PlotChartType == PlotChartType.Pyramid ||
                                plot.PlotChartType == PlotChartType.Funnel)
                            {
                                // Pie-family charts replace a List aggregate with Sum and keep any
                                // other aggregate.
                                caption = ResolveCaption(expr, result);
                                format = AggregateExpressionConverter.Convert(expr.Value, aggregate, null);
                                if (aggregate == AggregateType.List)
                                {
                                    format = AggregateExpressionConverter.Convert(expr.Value, AggregateType.Sum, null);
                                }
                            }
                            series.Values.Add(new DataValue()
                            {
                                Caption = caption, Value = format
                            });
                            // The series is named from the caption when there is one, otherwise
                            // from the value's display name.
                            series.Name = series.Values.Last().Caption.IsEmptyString ? series.Values.Last().Value.GetDisplayName() : series.Values.Last().Caption.GetDisplayName();
                            // When categories exist, scatter and line series use only the first
                            // value item.
                            if (plot.Encodings.Category.Field.Items?.Count > 0 && (isScatter || isLine))
                            {
                                break;
                            }
                        }

                        continue;
                    }
                    if (value.Field is ComplexField dataField2)
                    {
                        // A lower/upper pair: lower is aggregated with Min and upper with Max.
                        if (dataField2.Items.Count == 2)
                        {
                            if (dataField2.Items.ContainsKey("lower"))
                            {
                                ExpressionInfo val = AggregateExpressionConverter.Convert(dataField2.Items["lower"].Value, AggregateType.Min, null);
                                // If the expression already contains an aggregate function, its
                                // converted form is used for naming. Otherwise the raw expression
                                // names the caption, so the caption shows the field rather than
                                // the added Min.
                                ExpressionInfo valCopy = dataField2.Items["lower"].Value.HasAggregateFunction() ? val : dataField2.Items["lower"].Value;
                                ExpressionInfo info = string.IsNullOrEmpty(dataField2.Items["lower"].Caption) ? CorrectDuplicateSeriesNames(valCopy.GetDisplayName(), result) : ResolveCaption(dataField2.Items["lower"], result);
                                series.Values.Add(new DataValue()
                                {
                                    Caption = info, Value = val
                                });
                            }

                            if (dataField2.Items.ContainsKey("upper"))
                            {
                                ExpressionInfo val2 = AggregateExpressionConverter.Convert(dataField2.Items["upper"].Value, AggregateType.Max, null);
                                ExpressionInfo valCopy = dataField2.Items["upper"].Value.HasAggregateFunction() ? val2 : dataField2.Items["upper"].Value;
                                ExpressionInfo info = string.IsNullOrEmpty(dataField2.Items["upper"].Caption) ? CorrectDuplicateSeriesNames(valCopy.GetDisplayName(), result) : ResolveCaption(dataField2.Items["upper"], result);
                                series.Values.Add(new DataValue()
                                {
                                    Caption = info, Value = val2
                                });
                                // The series takes its name from the upper value. With no caption,
                                // that is the display name of the Max-converted value, and no
                                // duplicate counter is appended.
                                ExpressionInfo displayName = string.IsNullOrEmpty(dataField2.Items["upper"].Caption) ? val2.GetDisplayName() : info;
                                series.Name = (string)displayName;
                            }

                            continue;
                        }

                        // Financial values are added in the order high (Max), low (Min), open
                        // (List), close (Last). The series name comes from the high value.
                        if (dataField2.Items.ContainsKey("high"))
                        {
                            ExpressionInfo val3 = AggregateExpressionConverter.Convert(dataField2.Items["high"].Value, AggregateType.Max, null);
                            series.Values.Add(new DataValue()
                            {
                                Caption = string.Empty, Value = val3
                            });
                            series.Name = series.Values.Last().Caption.IsNullOrEmpty() ? series.Values.Last().Value.GetDisplayName() : series.Values.Last().Caption.GetDisplayName();
                        }

                        if (dataField2.Items.ContainsKey("low"))
                        {
                            ExpressionInfo val4 = AggregateExpressionConverter.Convert(dataField2.Items["low"].Value, AggregateType.Min, null);
                            series.Values.Add(new DataValue()
                            {
                                Caption = string.Empty, Value = val4
                            });
                        }

                        if (dataField2.Items.ContainsKey("open"))
                        {
                            ExpressionInfo val5 = AggregateExpressionConverter.Convert(dataField2.Items["open"].Value, AggregateType.List, null);
                            series.Values.Add(new DataValue()
                            {
                                Caption = string.Empty, Value = val5
                            });
                        }
                        else if (plot.PlotChartType == PlotChartType.HighLowOpenClose && dataField2.Items.ContainsKey("close"))
                        {
                            // A HighLowOpenClose chart without an open field inserts an empty
                            // value, so close keeps the same position it has when open is present.
                            series.Values.Add(new DataValue());
                        }

                        if (dataField2.Items.ContainsKey("close"))
                        {
                            ExpressionInfo val6 = AggregateExpressionConverter.Convert(dataField2.Items["close"].Value, AggregateType.Last, null);
                            series.Values.Add(new DataValue()
                            {
                                Caption = string.Empty, Value = val6
                            });
                        }
                    }
                }
            }

            return result;
        }

        private static bool IsLineOrRadarLine(Definition.PlotType type)
        {
            return type == Definition.PlotType.Line || type == Definition.PlotType.RadarLine;
        }

        private static bool IsScatterOrBubble(Definition.PlotType type)
        {
	        return type == Definition.PlotType.Scatter || 
	               type == Definition.PlotType.Bubble || 
	               type == Definition.PlotType.RadarBubble || 
	               type == Definition.PlotType.RadarScatter;
        }

        /// <summary>
        /// An explicit caption is parsed as an expression, and a caption of exactly ="" yields an
        /// empty caption. With no caption, the field's display name is deduplicated against the
        /// existing series.
        /// </summary>
        private static ExpressionInfo ResolveCaption(FieldItem item, DataSeriesCollection series)
        {
            if (string.IsNullOrEmpty(item.Caption) == false)
            {
                if (item.Caption == "=\"\"")
                {
                    return string.Empty;
                }
                return ExpressionInfo.FromString(item.Caption);
            }
            return CorrectDuplicateSeriesNames(item.Value.GetDisplayName(), series);
        }
        /// <summary>
        /// Counts every value in every series whose caption starts with displayName, and appends
        /// that count when it is non-zero. For existing captions "Sales" and "Sales1", the result
        /// is "Sales2". Matching is by prefix, so a caption like "SalesTotal" also counts toward
        /// "Sales".
        /// </summary>
        private static ExpressionInfo CorrectDuplicateSeriesNames(string displayName, DataSeriesCollection series)
        {
            var allValues = series.SelectMany(serie => serie.Values.Where(serieValue => (serieValue.Caption).ToString().StartsWith(displayName)));
            if (allValues.Any())
            {
                return string.Format("{0}{1}", displayName, allValues.Count());
            }
            return displayName;
        }

        /// <summary>
        /// True when the expression contains an aggregate function.
        /// </summary>
        private static bool HasAggregateFunction(this ExpressionInfo value)
        {
            return value.GetAggregateFunction() != AggregateFunction.None;
        }

        /// <summary>
        /// Creates one category grouping per category field item, all with the same sort. The name
        /// is the caption when set. Otherwise it is the plot name plus the field name and "_Group".
        /// For an empty expression the suffix is "_CategoryGroup" plus the total item count, not
        /// the item's position.
        /// </summary>
        private static CategoryGroupingCollection GetCategoryGroups(AggregatedField.CategorySort category, ChartSeries5 plot)
        {
            var result = new CategoryGroupingCollection();
            if (category != null)
            {
                foreach (var item in category.Field.Items)
                {
                    var grouping = new CategoryGrouping();
                    grouping.Grouping.GroupExpressions.Add(item.Value);
                    grouping.Grouping.Name = string.IsNullOrEmpty(item.Caption)
                        ? grouping.Grouping.GroupExpressions[0].IsNullOrEmpty() ? $"{ChartUtilities.GetValidName(plot.Name)}_CategoryGroup{category.Field.Items.Count}" : $"{ChartUtilities.GetValidName(plot.Name)}_{grouping.Grouping.GroupExpressions[0].GetFieldName()}_Group"
                        : item.Caption;
                    // Sorting uses the sorting field converted with its aggregate when given,
                    // otherwise the group expression itself. Anything not Descending sorts
                    // ascending.
                    if (category.Sort != Legacy.Definition.SortType.None)
                    {
                        grouping.Sorting.Add(new SortBy
                        {
                            Direction = category.Sort == Legacy.Definition.SortType.Descending
                                ? SortByDirection.Descending
                                : SortByDirection.Ascending,
                            SortExpression =
                                category.SortingField.IsNullOrEmpty()
                                    ? grouping.Grouping.GroupExpressions[0]
                                    : AggregateExpressionConverter.Convert(category.SortingField, category.SortingAggregate, null)
                        });
                    }
                    result.Add(grouping);
                }
            }

            return result;
        }

        /// <summary>
        /// Compares the raw expression text exactly and returns false when either side is empty.
        /// </summary>
        private static bool GroupsMatchingFields(ExpressionInfo fieldValue, ExpressionInfo seriesGroupValue)
        {
            if (!fieldValue.IsNullOrEmpty() && !seriesGroupValue.IsNullOrEmpty())
            {
                return fieldValue.Expression == seriesGroupValue.Expression;
            }
            return false;
        }
        /// <summary>
        /// Returns the encoding's action paired with its first field converted with the given
        /// aggregate. The field is null when the encoding has no items.
        /// </summary>
        private static Tuple<GrapeCity.ActiveReports.PageReportModel.Action, ExpressionInfo> ConvertLegend(AggregatedField.AggregateSpec encodings, AggregateType agg)
        {
            var field = encodings?.Field?.Items.FirstOrDefault()?.Value;
            return new Tuple<GrapeCity.ActiveReports.PageReportModel.Action, ExpressionInfo>(encodings.Action, AggregateExpressionConverter.Convert(field, agg, null));
        }
        /// <summary>
        /// Builds at most one series grouping, from the first detail grouping and its first field
        /// item. Naming and sorting follow the category rules, with "_SeriesGroup0" as the suffix
        /// for an empty expression.
        /// </summary>
        private static SeriesGroupingCollection GetSeriesGroups(Collection<AggregatedField.DetailGrouping> details, ChartSeries5 plot)
        {
            var result = new SeriesGroupingCollection();
            if (details != null)
            {
                if (details.Count > 0)
                {
                    AggregatedField.DetailGrouping detail = details.First();
                    var item = detail.Field.Items.FirstOrDefault();
                    if (item != null)
                    {
                        var grouping = new SeriesGrouping();
                        grouping.Grouping.GroupExpressions.Add(item.Value);
                        grouping.Grouping.Name = string.IsNullOrEmpty(item.Caption)
                            ? grouping.Grouping.GroupExpressions[0].IsNullOrEmpty() ? $"{ChartUtilities.GetValidName(plot.Name)}_SeriesGroup0" : $"{ChartUtilities.GetValidName(plot.Name)}_{grouping.Grouping.GroupExpressions[0].GetFieldName()}_Group"
                            : item.Caption;
                        if (detail.Sort != Legacy.Definition.SortType.None)
                        {
                            grouping.Sorting.Add(new SortBy
                            {
                                Direction = detail.Sort == Legacy.Definition.SortType.Descending
                                    ? SortByDirection.Descending
                                    : SortByDirection.Ascending,
                                SortExpression =
                                    detail.SortingField.IsNullOrEmpty()
                                        ? grouping.Grouping.GroupExpressions[0]
                                        : AggregateExpressionConverter.Convert(detail.SortingField, detail.SortingAggregate, null)
                            });
                        }
                        // ExcludeNulls adds a NotEqual filter on the group expression against the
                        // value "null".
                        if (detail.ExcludeNulls)
                        {
                            var filter = new Filter()
                            {
                                FilterExpression = item.Value,
                                Operator = FilterOperator.NotEqual
                            };
                            filter.FilterValues.Add("null");
                            grouping.Grouping.Filters.Add(filter);
                        }
                        result.Add(grouping);
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Builds a single Action from the plot's action settings and assigns that same instance to
        /// every data series. It does nothing when there are no series or no action is configured.
        /// </summary>
        private static void CollectAction(ChartSeries5 plot, Definition.Plot result)
        {
            if (result.DataSeries.Count == 0 || plot.Config.Action == null)
            {
                return;
            }

            var action = new GrapeCity.ActiveReports.PageReportModel.Action();
            if (plot.Config.Action.ApplyParameters != null)
            {
                action.ApplyParameters = new GrapeCity.ActiveReports.PageReportModel.ApplyParametersAction();

                foreach (var item in plot.Config.Action.ApplyParameters.Parameters)
                {
                    action.ApplyParameters.Parameters.Add(new GrapeCity.ActiveReports.PageReportModel.ApplyParameter
                    {
                        Name =  item.Name,

                        Type = item.Type,

                        Value = item.Value
                    });
                }
                // The target bookmark is copied only when apply-parameters settings exist;
                // drillthrough, bookmark link and hyperlink are copied in every case.
                action.ApplyParameters.TargetBookmark = plot.Config.Action.ApplyParameters.TargetBookmark;
            }

            action.BookmarkLink = plot.Config.Action.BookmarkLink;
            action.Drillthrough.ReportName = plot.Config.Action.Drillthrough.ReportName;
            foreach (var item in plot.Config.Action.Drillthrough.Parameters)
            {
                action.Drillthrough.Parameters.Add(new GrapeCity.ActiveReports.PageReportModel.Parameter
                {
                    Name = item.Name,

                    Omit = item.Omit,

                    Value = item.Value
                });
            }

            action.Hyperlink = plot.Config.Action.Hyperlink;
            foreach (var item in result.DataSeries)
            {                
                item.Action = action;                
            }
        }

        /// <summary>
        /// An explicit label template goes through ChartTemplateConverter, which can also return a
        /// format string. Without a template, the label text encodings are joined instead. Each
        /// series then gets its own resolved text and the shared label styling.
        /// </summary>
        private static void CollectText(ChartSeries5 plot, Definition.Plot result)
        {
            if (result.DataSeries.Count == 0)
            {
                return;
            }
            var template = plot.Config.Text.Template.Trim();
            string format = string.Empty;
            string value;                       
            if (!string.IsNullOrEmpty(template))
            {
                value = ChartTemplateConverter.ConvertEncodingTemplates(template, plot, result, out format);
            }
            else
            {
                value = ConvertTextTemplate(plot.Encodings.Texts, TextEncodingTarget.Label);
            }
            foreach (var series in result.DataSeries)
            {
                // Field-value placeholders are resolved separately for each series, so each series
                // can end up with a different label.
                var value2 = ChartTemplateConverter.ConvertFieldValueTemplates(value, series, result);
                CopyBorderStyle(plot.Config.Text.ConnectingLine.Border, series.Label.ConnectingLineStyle);
                series.Label.LinePosition = plot.Config.Text.LinePosition == Legacy.Definition.LinePosition.Outside ? Definition.LinePosition.Outside : Definition.LinePosition.Inside;
                series.Label.Offset = plot.Config.Text.Offset;
                series.Label.Style = plot.Config.Text.Style;
                series.Label.TextPosition = ChartConverter3.ConvertTextPosition(plot.Config.Text.TextPosition);
                if (!string.IsNullOrEmpty(value2))
                {
                    // If resolution changed the text, it becomes an expression by prefixing "=".
                    // If it is unchanged and equal to the template, the template is stored as it
                    // is.
                    series.Label.Value = value2 != template ? ExpressionInfo.FromString("=" + value2) : template;
                }
                if (!string.IsNullOrEmpty(format))
                {
                    // A format produced by the template replaces the label style's format.
                    series.Label.Style.Format = ExpressionInfo.FromString(format);
                }
            }
        }

        /// <summary>
        /// Works like CollectText but sets only the tooltip value and format, with no styling.
        /// </summary>
        private static void CollectTooltip(ChartSeries5 plot, Definition.Plot result)
        {
            if (result.DataSeries.Count == 0)
            {
                return;
            }

            var template = plot.Config.Tooltip.Template.Trim();            
            string value;
            string format = string.Empty;
            if (!string.IsNullOrEmpty(template))
            {
                value = ChartTemplateConverter.ConvertEncodingTemplates(template, plot, result, out format);
            }
            else
            {
                value = ConvertTextTemplate(plot.Encodings.Texts, TextEncodingTarget.ToolTip);
            }

            foreach (var series in result.DataSeries)
            {
                string value2 = ChartTemplateConverter.ConvertFieldValueTemplates(value, series, result);
                if (!string.IsNullOrEmpty(value2))
                {
                    series.ToolTip.Value = value2 != template ? Enterprise.Data.Expressions.ExpressionInfo.FromString("=" + value2) : template;
                }
                if (!string.IsNullOrEmpty(format))
                {
                    series.ToolTip.Format = ExpressionInfo.FromString(format); 
                }
            }
        }

        /// <summary>
        /// Converts the first field of each text encoding aimed at target with that encoding's
        /// aggregate, and joins the results with &amp; ";" &amp; . For example, two label texts A
        /// and B give A &amp; ";" &amp; B. The result is an empty string when no encoding matches,
        /// and a null converted expression contributes an empty part.
        /// </summary>
        private static string ConvertTextTemplate(Collection<AggregatedField.TextSpec> text, TextEncodingTarget target)
        {
            if (text != null)
            {
                if (text.Count(item => item.Target == target) > 0)
                {
                    return string.Join(" & \";\" & ",
                        text.Where(item => item.Target == target).Select(item =>
                            AggregateExpressionConverter.Convert(item.Field.Items.FirstOrDefault()?.Value, item.Aggregate, null).Expression ?? ""));
                }
            }
            return string.Empty;
        }
    }
}
