/*
 * Builds the interactive areas (clickable regions and tooltips) for a rendered chart from its
 * layout model. Fill is the entry point. For each plot area it pairs each layout plot with the
 * component plot of the same name. It then matches each drawn point model back to a component data
 * point through GetPointMarkDataPoint and a per-plot DataPointTracker, and turns each match into
 * an area with AddArea. After the points, AddActions and AddLegendAreas add areas for color, shape
 * and size legend items, sharing the plot dictionary built for that plot area. Layout coordinates
 * are in pixels and are converted to twips, offset by the chart bounds, before regions are
 * created. Actions are also recorded by id in chart.Actions, which Fill clears first.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Numerics;
using System.Text.RegularExpressions;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Drawing;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Text;
using GrapeCity.Enterprise.Data.Expressions;
using Enums = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    /// <summary>
    /// All members are static. The only state shared between calls is passed in as arguments: the
    /// result list, chart.Actions and the per-plot tracker and cache.
    /// </summary>
    internal class ChartInteractivity
    {
        /// <summary>
        /// Twips per pixel at 96 DPI (1440 twips per inch divided by 96 pixels per inch). Every
        /// layout coordinate is multiplied by this and then offset by the bounds; for example x =
        /// 10 px with bounds.Left = 300 gives 450 twips.
        /// </summary>
        internal const float TwipsPerPx = 15f;

        /// <summary>
        /// Braces delimit a template expression; IsPlainExpression requires that the text between
        /// the outer pair contains neither brace.
        /// </summary>
        private static readonly char[] TooltipTemplateChars = new[] { '{', '}' };
        /// <summary>
        /// Any of these characters makes a tooltip count as not plain, which sends GetTooltipText
        /// to the HTML tooltip path.
        /// </summary>
        private static readonly char[] NotPlainTooltipChars = new[] { '{', '}', '<', '>', '&', '"', '\'', '\\' };

        /// <summary>
        /// Captures the text of a div that contains no nested tag. The greedy [^&lt;]* can keep
        /// trailing whitespace, which is why each capture is trimmed later; for example, "&lt;div
        /// style=x&gt; 12 &lt;/div&gt;" captures "12 " before trimming.
        /// </summary>
        private static readonly Regex CaptureTooltipInnerText = new Regex(
            @"<div[^>]*>\s*(?<text>[^<]*)\s*</div>",
            RegexOptions.IgnoreCase | RegexOptions.CultureInvariant);

        /// <summary>
        /// Returns an empty list when the chart is not a ChartComponent or when no plot defines an
        /// action or tooltip. Point area ids have the form "id_{plotArea}_{plot}_{point}". Legend
        /// ids have the form "legend_id_{plotArea}_{legend}_{n}". When flag is false, areas carry
        /// no region and only the action or tooltip.
        /// </summary>
        public static IEnumerable<InteractiveArea> Fill(RenderComponent.IChart chart, ChartLayout serverChart,
            RectangleF bounds, bool flag, bool isOverLap)
        {
            var areas = new List<InteractiveArea>();
            var chart2 = chart as ChartComponent;
            if (chart2 == null)
            {
                return areas;
            }

            // Clearing first keeps chart.Actions limited to the ids registered by this call,
            // including the early-return cases below.
            if (chart.Actions != null)
            {
                chart.Actions.Clear();
            }

            // Don't build interactive areas if no plot defines any action or tooltip.
            if (chart2.Plots.All(p => p.Definition.DataSeries.All(x =>
                IsEmptyAction(x.Action) && x.ToolTip.Value.IsEmptyString && IsEmptyAction(p.Definition.ColorSeries.Action) && IsEmptyAction(p.Definition.ShapeSeries.Action) && IsEmptyAction(p.Definition.SizeSeries.Action))))
            {
                return areas;
            }
            // The layout service is used only for the culture in legend value parsing; if it is
            // null, GetCultureInfo falls back to the current culture.
            var layoutService = (ITextLayoutService)((IServiceProvider)chart).GetService(typeof(ITextLayoutService));
            if (layoutService != null)
            {
                layoutService = layoutService.GetTextLayoutService(((IReportItem)chart));
            }

            // The plot-area index i becomes the first part of every point and legend id built for
            // this area.
            for (var i = 0; i < serverChart.plotAreas.Count; i++)
            {
                var plotArea = serverChart.plotAreas[i];
                // Maps each layout plot to its matched component plot. AddActions uses it so that
                // legend items resolve only to plots that were matched here.
                var dictionary = new Dictionary<PlotModel, IPlot>();
                // Only the first pane of the plot area is read. Plots are visited from last to
                // first, but j keeps the pane index, so ids do not depend on the visiting order.
                for (var j = plotArea.plotsPanes[0].plots.Count - 1; j >= 0; j--)
                {
                    var plotModel = plotArea.plotsPanes[0].plots[j];
                    // Plots are matched by option name; a layout plot with no component plot of
                    // that name gets no point areas and is left out of the dictionary.
                    IPlot plot = chart2.Plots.FirstOrDefault(p => p.Name == plotModel.option.name);
                    if (plot != null)
                    {
                        dictionary.Add(plotModel, plot);
                        var points = plotModel.points;
                        var count = points.Count;
                        // A new tracker per plot lets each component data point be claimed by at
                        // most one point model of that plot.
                        var enumerable = new DataPointTracker(plot);
                        var eval = (IExpressionEvaluatorService)((GrapeCity.ActiveReports.Rendering.Components.RenderComponent)chart2).GetService(typeof(IExpressionEvaluatorService));
                        // With one category and no category grouping, the point's dimension value
                        // is not used for matching (GetPointMarkDataPoint sets it to null).
                        var isTableTooltip = plot.DataPointCollection is PlotDataPointCollection collection && collection.CategoryCount == 1 &&
                            collection.FirstOrDefault()?.CategoryGroupInfo == null;
                        // Caches the expression name per data series definition and scatter flag,
                        // so GetExpressionName runs once per series instead of once per point; the
                        // cache lives for one plot.
                        var cache = new Dictionary<(DataSeries DataSeriesDefinition, bool IsScatter), string>();
                        for (var k = 0; k < count; k++)
                        {
                            var pointModel = points[k];
                            var plotDataPoint = GetPointMarkDataPoint(plot, pointModel, eval, enumerable, isTableTooltip, cache);
                            // A matched point gets an area only if it has an action or a tooltip
                            // value; other points are skipped without an id.
                            if (plotDataPoint != null && (plotDataPoint.Action != null || plotDataPoint.ToolTip?.Value != null))
                            {
                                // For plot area 0, plot 2 and point 5, the id is "id_0_2_5" and
                                // the tooltip name is "2-5-0".
                                var id = string.Format("id_{0}_{1}_{2}", i, j, k);
                                var name = string.Format("{0}-{1}-0", j, k);
                                AddArea(chart2, bounds, areas, plotDataPoint.Action, pointModel, id,
                                    name, flag, isOverLap);
                            }
                        }
                    }
                }
                // Legend areas are added after all point areas of this plot area, using the same i
                // in their ids.
                AddActions(chart2, dictionary, plotArea, bounds, areas, i, flag, isOverLap, layoutService);
            }

            return areas;
        }

        /// <summary>
        /// Gets the data point of <see cref="IPlot"/> which corresponds to the given <see cref="ChartSeries"/>.
        /// </summary>
        private static DataPointHit GetPointMarkDataPoint(IPlot plot, ChartSeries pointModel, IExpressionEvaluatorService eval,
            DataPointTracker drawn, bool isTableTooltip, Dictionary<(DataSeries, bool), string> cache)
        {
            // The first item must be a dictionary of field values keyed by expression name;
            // otherwise nothing can be matched.
            if (!(pointModel.items.FirstOrDefault() is Dictionary<string, object>))
            {
                return null;
            }

            var result = pointModel.items.FirstOrDefault() as Dictionary<string, object>;
            // Only DataPointModel instances carry the value key, dimension and detail used below;
            // any other model returns null.
            var dataPointModel = pointModel as DataPointModel;

            if (dataPointModel != null)
            {
                var keyDefinition = dataPointModel.valueDefinition;
                var dim = dataPointModel.dimension?.Value;//for XY
                var detail = dataPointModel.detail?.Value; //for XY
                // If the key is missing, val stays null, and CompareDataPointValue then matches
                // only a null data value.
                result.TryGetValue(keyDefinition, out var val);//the value of the series for line,area, column, bar, Pie
                if (isTableTooltip)
                {
                    dim = null;
                }
                // The scan starts at the lowest unclaimed index, because points are usually
                // matched in the same series-then-category order. A point that fails to match is
                // left unclaimed for later models.
                for (int pointIndex = drawn.FirstUnused; pointIndex < drawn.Count; pointIndex++)
                {
                    if (drawn.IsUsed(pointIndex))
                    {
                        continue;
                    }
                    var (s, c) = drawn[pointIndex];
                    var dataPoint = plot.DataPointCollection[s, c];
                    // A missing data point is claimed at once, so later scans skip it and
                    // FirstUnused can move past it.
                    if (dataPoint == null)
                    {
                        drawn.MarkUsed(pointIndex);
                        continue;
                    }

                    var isMatched = true;
                    // With several data series, a point model belongs to one series, found by
                    // comparing its value key with the series expression name. High-low-open-close
                    // and high-low-close plots skip this check.
                    if (plot.Definition.DataSeries.Count > 1 &&
                        plot.Definition.Type != PlotType.HighLowOpenClose && plot.Definition.Type != PlotType.HighLowClose)
                    {
                        // A scatter point (XY supported and more than one value) is keyed by the
                        // expression of its second value, which is the y value.
                        bool isScatter = plot.Definition.IsXYSupported && dataPoint.DataValues.Count() > 1;

                        if (!cache.TryGetValue((dataPoint.DataSeriesDefinition, isScatter), out string mapping))
                        {
                            mapping = GetExpressionName(plot, dataPoint, eval, isScatter);
                            cache.Add((dataPoint.DataSeriesDefinition, isScatter), mapping);
                        }

                        // On a mismatch the point stays unclaimed, so a model of another series
                        // can still take it.
                        isMatched = mapping == keyDefinition;
                        if (isMatched == false)
                        {
                            continue;
                        }
                    }

                    // XY plots compare the series grouping with the detail, then x (DataValues[0])
                    // with the dimension and y (DataValues[1]) with the value.
                    if (plot.Definition.IsXYType())
                    {
                        if (dataPoint.SeriesGroupInfo != null)
                        {
                            isMatched = CompareDataPointValue(dataPoint.SeriesGroupInfo.InternalGroupingValues, detail);
                        }

                        if (isMatched && dataPoint.DataValues != null && dataPoint.DataValues.Length > 1)
                        {
                            isMatched = CompareDataPointValue(dataPoint.DataValues[0], dim)
                                && CompareDataPointValue(dataPoint.DataValues[1], val);
                        }
                    }
                    else
                    {
                        if (isMatched && dataPoint.SeriesGroupInfo != null)
                        {
                            // A date detail is unwrapped to a local DateTime and compared with the
                            // single grouping value; other details are compared with the full
                            // grouping values.
                            if (detail is DateTimeWrapper dt)
                            {
                                isMatched = CompareDataPointValue(dataPoint.SeriesGroupInfo.InternalGroupingValue, dt.getLocalDateTime());
                            }
                            else
                            {
                                isMatched = CompareDataPointValue(dataPoint.SeriesGroupInfo.InternalGroupingValues, detail);
                            }
                        }

                        if (isMatched && dataPoint.CategoryGroupInfo != null)
                        {
                            if (dim is DateTimeWrapper dt)
                            {
                                isMatched = CompareDataPointValue(dataPoint.CategoryGroupInfo.InternalGroupingValue, dt.getLocalDateTime());
                            }
                            else
                            {
                                isMatched = CompareDataPointValue(dataPoint.CategoryGroupInfo.InternalGroupingValue, dim);
                            }
                        }

                        // For candlestick and high-low-open-close plots, the value order is high,
                        // low, open, close. For high-low-close it is high, low, close, so the
                        // third value is compared with close there. Optional values are compared
                        // only when the series defines them.
                        if (isMatched && dataPointModel is OhlcData dataPoint1 &&
                            (plot.Definition.Type == Enums.PlotType.Candlestick || plot.Definition.Type == Enums.PlotType.HighLowOpenClose ||
                            plot.Definition.Type == Enums.PlotType.HighLowClose))
                        {
                            isMatched = CompareDataPointValue(dataPoint.DataValues[0], dataPoint1.high);
                            isMatched = isMatched && CompareDataPointValue(dataPoint.DataValues[1], dataPoint1.low);

                            if (plot.Definition.Type == Enums.PlotType.HighLowClose && dataPoint.DataSeriesDefinition.Values.Count > 2 && isMatched)
                            {
                                isMatched = isMatched && CompareDataPointValue(dataPoint.DataValues[2], dataPoint1.close);
                            }
                            else
                            {
                                if (dataPoint.DataSeriesDefinition.Values.Count > 2 && isMatched)
                                {
                                    isMatched = isMatched && CompareDataPointValue(dataPoint.DataValues[2], dataPoint1.open);
                                }

                                if (dataPoint.DataSeriesDefinition.Values.Count > 3 && isMatched)
                                {
                                    isMatched = isMatched && CompareDataPointValue(dataPoint.DataValues[3], dataPoint1.close);
                                }
                            }
                        }
                        else if (isMatched && dataPointModel.data is RangeData wrapper &&
                            (plot.Definition.Type == Enums.PlotType.RangeBar || plot.Definition.Type == Enums.PlotType.Gantt ||
                            plot.Definition.Type == Enums.PlotType.RangeColumn))
                        {
                            // Range plots store the upper bound in DataValues[0] and the lower
                            // bound in DataValues[1].
                            isMatched = CompareDataPointValue(dataPoint.DataValues[1], wrapper.lower?.Value);
                            isMatched = isMatched && CompareDataPointValue(dataPoint.DataValues[0], wrapper.upper?.Value);
                        }
                        else if (isMatched && plot.Definition.Type == Enums.PlotType.RangeArea)
                        {
                            // For a range area, the value key is the '-'-joined expression names
                            // from GetExpressionName. Its first segment names the high field and
                            // its last segment the low field; for example, "Hi-Lo" reads fields Hi
                            // and Lo.
                            result.TryGetValue(keyDefinition.Split('-').First(), out object high);
                            result.TryGetValue(keyDefinition.Split('-').Last(), out object low);
                            isMatched = CompareDataPointValue(dataPoint.DataValues[1], low);
                            isMatched = isMatched && CompareDataPointValue(dataPoint.DataValues[0], high);
                        }
                        else if (isMatched && plot.Definition.IsXYSupported && dataPoint.DataValues.Count() > 1)
                        {
                            // A non-XY plot whose points still carry several values is matched on
                            // the second (y) value only.
                            isMatched = CompareDataPointValue(dataPoint.DataValues[1], val);
                        }
                        else if (isMatched && dataPoint.DataValues != null)
                        {
                            // Every remaining plot type is matched on its first value.
                            isMatched = CompareDataPointValue(dataPoint.DataValues.First(), val);//pie
                        }
                    }

                    // The first matching point is claimed and returned. If it is not a
                    // DataPointHit, the cast gives null and Fill adds no area for it.
                    if (isMatched)
                    {
                        drawn.MarkUsed(pointIndex);
                        return dataPoint as DataPointHit;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Lists every (series, category) index pair of a plot in series-major order and records
        /// which pairs have been claimed; for 2 series and 3 categories, index 4 is (1, 1).
        /// </summary>
        private sealed class DataPointTracker
        {
            private readonly (int s, int c)[] _array;
            private readonly bool[] _bitmap;

            public DataPointTracker(IPlot plot)
            {
                // A plot with zero series or zero categories gives an empty tracker, so no point
                // of it can match.
                _array = new (int s, int c)[plot.SeriesCount * plot.CategoriesCount];
                _bitmap = new bool[_array.Length];
                for (int s = 0, i = 0; s < plot.SeriesCount; s++)
                {
                    for (int c = 0; c < plot.CategoriesCount; c++)
                    {
                        _array[i++] = (s, c);
                    }
                }
            }

            public int Count => _array.Length;
            public int FirstUnused { get; private set; }

            public (int s, int c) this[int index] => _array[index];

            public bool IsUsed(int i) => _bitmap[i];
            /// <summary>
            /// FirstUnused advances only across a contiguous claimed prefix. Claiming 1 and then 0
            /// leaves it at 0 after the first call and moves it to 2 after the second.
            /// </summary>
            public void MarkUsed(int i)
            {
                _bitmap[i] = true;
                while (FirstUnused < _bitmap.Length && _bitmap[FirstUnused])
                {
                    FirstUnused++;
                }
            }
        }

        /// <summary>
        /// Builds the string that GetPointMarkDataPoint compares with a point model's value key.
        /// Scatter uses the second value's name. A data-transform plot concatenates the first-value
        /// names of all its series with no separator. Otherwise this series' value names are joined
        /// with '-'; for example, two values give "name1-name2".
        /// </summary>
        private static string GetExpressionName(IPlot plot, IPlotDataPoint dataPoint1, IExpressionEvaluatorService eval, bool isScatter)
        {
            if (isScatter)
            {
                return DvOptionFactory.fsh(dataPoint1.DataSeriesDefinition.Values[1], eval, true, false);
            }
            else
            {
                if (plot.Definition.ApplyDataTransform)
                    return string.Join("", plot.Definition.DataSeries.Select(ds => DvOptionFactory.fsh(ds.Values.FirstOrDefault(), eval, true, false)));// just one value
                else
                    return string.Join("-", dataPoint1.DataSeriesDefinition.Values.Select(v => DvOptionFactory.fsh(v, eval, true, false)));
            }
        }

        /// <summary>
        /// Adds an interactive area for a data point.
        /// </summary>
        private static void AddArea(ChartComponent chart, RectangleF bounds, IList<InteractiveArea> areas, IAction action,
            ChartSeries point, string id, string name, bool flag, bool isOverLap)
        {
            RegionEx region = null;
            if (flag)
            {
                region = RegionEx.CreateRegion(GetColumnShape(point, bounds));
            }

            // && binds tighter than ||, so this reads as (region built and non-empty) or flag is
            // false. With flag false, areas are added with a null region.
            if (region != null && !region.GetBounds().IsEmpty || !flag)
            {
                if (!string.IsNullOrWhiteSpace(point.tooltip.template))
                {
                    // The tooltip is named with the "plot-point-0" name and has an empty second
                    // argument; its text comes from GetTooltipText.
                    var toolTip = new Tooltip(name, string.Empty, GetTooltipText(point));
                    var interactiveArea = new InteractiveArea(id, region, action, toolTip);
                    areas.Add(interactiveArea);
                }
                else if (action != null &&
                    (action.ActionType != ActionType.DefaultHyperlink || isOverLap))
                {
                    // The action is registered by the same id as the area, so both can be looked
                    // up together.
                    if (chart.Actions != null)
                    {
                        chart.Actions[id] = action;
                    }

                    var interactiveArea = new InteractiveArea(id, region, action, null);
                    areas.Add(interactiveArea);
                }
            }
            else if (chart.Actions != null)
            {
                chart.Actions[id] = action;
            }
        }

        /// <summary>
        /// Adds interactive areas for the legends of a plot area.
        /// </summary>
        private static void AddActions(ChartComponent chart, IDictionary<PlotModel, IPlot> collection, PlotArea plotArea, RectangleF bounds,
            IList<InteractiveArea> areas, int index1, bool flag, bool isOverLap, ITextLayoutService textLayoutService)
        {
            var num = 0;
            foreach (var model in plotArea.legends)
            {
                if (GetLegendType(model, out var legendType))
                {
                    var text = string.Format("{0}_{1}", index1, num++);
                    AddLegendAreas(chart, collection, model, text, legendType.Value, bounds, areas, flag,
                        isOverLap, textLayoutService);
                }
            }
        }

        /// <summary>
        /// Adds interactive areas for the items of a legend.
        /// </summary>
        private static void AddLegendAreas(ChartComponent chart, IDictionary<PlotModel, IPlot> plots, ChartLegend legend, string id1,
            Enums.LegendType type, RectangleF bounds, IList<InteractiveArea> areas, bool flag, bool isOverLap, ITextLayoutService textLayoutService)
        {
            RectangleF area;
            if (legend == null)
            {
                return;
            }
            var id = 0;
            // The legend is queried for its itemized-legend interface; its items are the legend
            // entries iterated below.
            var itemizedLegend = (dik)legend.queryInterface("IItemizedLegendModel");
            // Each item is traced to its owning plot; items without one are dropped, and Distinct
            // removes repeated plots.
            var distinct = itemizedLegend.items.Select(FindPlotModel).Where(model => model != null).Distinct();
            foreach (var item in distinct)
            {
                if (item == null || !plots.ContainsKey(item))
                {
                    continue;
                }
                var num = 0;
                foreach (var legendItem in itemizedLegend.items)
                {
                    var id2 = string.Empty;
                    // Each legend item is tried against each distinct plot the legend refers to.
                    // Plots not matched by name in Fill were skipped above.
                    var IAction = GetLegendAction(plots[item], legendItem, num, itemizedLegend.items.Count, type, textLayoutService);
                    // Size legend ids use the item's position before num advances, so the third
                    // item gets suffix 2 whatever the other items do.
                    if (type == Enums.LegendType.Size)
                    {
                        // size legend ids use the item index
                        id2 = string.Format("legend_id_{0}_{1}", id1, num);
                    }

                    num++;

                    // An item carrying this marker title still uses up a counter value, which
                    // shifts the ids of the color and shape items after it.
                    if (legendItem.title == "StubLegendValueHidden")
                    {
                        id++;
                    }

                    if (IAction != null)
                    {
                        if (IAction.ActionType != ActionType.DefaultHyperlink || isOverLap)
                        {
                            if (type != Enums.LegendType.Size)
                            {
                                // color and shape legend ids use a running counter
                                id2 = string.Format("legend_id_{0}_{1}", id1, id++);
                            }

                            if (chart.Actions != null)
                            {
                                chart.Actions[id2] = IAction;
                            }

                            RegionEx region = null;
                            if (flag)
                            {
                                // The legend item's first shape bounds are in pixels. With bounds1
                                // = (10, 20, 8, 8) and bounds at the origin, the area is (150,
                                // 300, 120, 120) twips.
                                var bounds1 = ChartModel.GetShapeBounds(((ShapeHolder)legendItem.queryInterface("IShapeModel")).shapes.FirstOrDefault());
                                area = new RectangleF(
                                    bounds.Left + (bounds1.X * TwipsPerPx),
                                    bounds.Top + (bounds1.Y * TwipsPerPx),
                                    bounds1.Width * TwipsPerPx,
                                    bounds1.Height * TwipsPerPx);
                                region = RegionEx.CreateRegion(area);
                            }

                            var interactiveArea = new InteractiveArea(id2, region, IAction, null);
                            areas.Add(interactiveArea);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Returns the plot of the first related model that has a plot ancestor, or null when none
        /// has.
        /// </summary>
        private static PlotModel FindPlotModel(ChartLegendItem legendItem)
        {
            foreach (ElementNode current in legendItem.relatedModels())
            {
                var plotModel = FindParentPlot(current);
                if (plotModel != null)
                {
                    return plotModel;
                }
            }
            return null;
        }

        /// <summary>
        /// The walk starts at the parent, so an element that is itself a plot is not returned.
        /// </summary>
        private static PlotModel FindParentPlot(ElementNode element)
        {
            for (var parent = element.parent; parent != null; parent = parent.parent)
            {
                if (parent.type == GrapeCity.DataVisualization.Options.ElementType.Plot)
                {
                    return (PlotModel)parent;
                }
            }
            return null;
        }

        /// <summary>
        /// Compares a legend point value with the text shown for the legend item. If the title is
        /// empty, the text falls back to the tooltip data. Two empty sides match; exactly one empty
        /// side does not. Numbers are parsed as decimal in the layout culture, so "1,5" under a
        /// comma-decimal culture equals the double 1.5. Unlisted numeric types fall through to the
        /// case-insensitive string comparison.
        /// </summary>
        private static bool CompareLegendValue(object actual, ChartLegendItem legend, ITextLayoutService textLayoutService)
        {
            string uiValue = legend.title;

            if (string.IsNullOrEmpty(uiValue) && legend is TooltipDataPoint tooltipPoint)
            {
                if (tooltipPoint._data is StringValueData stringValue)
                {
                    uiValue = (string)stringValue.value;
                }
                else if (tooltipPoint._data is DataPointKeyHolder keyHolder)
                {
                    uiValue = keyHolder._dataPointKey()?.Value?.ToString();
                }
            }

            if (string.IsNullOrEmpty(uiValue) || actual == null)
            {
                return string.IsNullOrEmpty(uiValue) && actual == null;
            }

            switch (actual)
            {
                case bool boolValue:
                    return bool.TryParse(uiValue, out var boolValueParsed) && boolValueParsed == boolValue;
                case DateTime dateValue:
                    // DateTime.TryParse here uses the current culture, not the layout service
                    // culture.
                    return uiValue != null && DateTime.TryParse(uiValue, out var dateValueParsed) && dateValueParsed == dateValue;
                default:
                    {
                        if (decimal.TryParse(uiValue, NumberStyles.Any, GetCultureInfo(textLayoutService), out var decimalValueParsed))
                        {
                            switch (actual)
                            {
                                case byte byteValue:
                                    return decimalValueParsed == byteValue;
                                case short shortValue:
                                    return decimalValueParsed == shortValue;
                                case int intValue:
                                    return decimalValueParsed == intValue;
                                case long longValue:
                                    return decimalValueParsed == longValue;
                                case float floatValue:
                                    return decimalValueParsed == (decimal)floatValue;
                                case double doubleValue:
                                    return decimalValueParsed == (decimal)doubleValue;
                                case decimal decimalValue:
                                    return decimalValueParsed == decimalValue;
                            }
                        }

                        // Values that are not numbers or whose text does not parse are formatted
                        // in the layout culture and compared ignoring case.
                        return string.Equals(uiValue, Convert.ToString(actual, GetCultureInfo(textLayoutService)),
                            StringComparison.OrdinalIgnoreCase);
                    }
            }
        }

        private static CultureInfo GetCultureInfo(ITextLayoutService service)
        {
            // Uses the culture of the text layout service when there is one, otherwise the culture
            // of the current thread.
            return service?.CurrentCulture ?? CultureInfo.CurrentCulture;
        }

        /// <summary>
        /// Returns Action on legend item.
        /// </summary>
        /// <param name="plot">plot.</param>
        /// <param name="legend">legend item to get action.</param>
        private static IAction GetLegendAction(IPlot plot, ChartLegendItem legend, int legendIndex, int legendCount, Enums.LegendType legendType, ITextLayoutService textLayoutService)
        {
            switch (legendType)
            {
                case Enums.LegendType.Color:
                    return plot.ColorLegend.PointCollection?
                        .Where(p => p != null)
                        .FirstOrDefault(p => CompareLegendValue(p.Value, legend, textLayoutService))?.Action;
                case Enums.LegendType.Shape:
                    return plot.ShapeLegend.PointCollection?
                        .Where(p => p != null)
                        .FirstOrDefault(p => CompareLegendValue(p.Value, legend, textLayoutService))?.Action;
                case Enums.LegendType.Size:
                    if (plot.SizeLegend.PointCollection == null || !plot.SizeLegend.PointCollection.Any())
                    {
                        return null;
                    }

                    // Without range options, the range is read from a title such as "10 - 20".
                    // Splitting on '-' gives "10 " and " 20", and NumberStyles.Any accepts the
                    // surrounding whitespace. A title that does not split into two parseable parts
                    // yields no action.
                    if (plot.SizeLegend.RangeOptions == null || !plot.SizeLegend.RangeOptions.Any())
                    {// without range options the range is read from the legend title
                        if (!string.IsNullOrEmpty(legend.title))
                        {
                            string[] val = legend.title.Trim().Split('-');
                            if (val.Length > 1 &&
                                double.TryParse(val[0], NumberStyles.Any, GetCultureInfo(textLayoutService), out double minRange) &&
                                double.TryParse(val[1], NumberStyles.Any, GetCultureInfo(textLayoutService), out double maxRange))
                            {
                                return GetActionByRange(plot.SizeLegend.PointCollection, minRange, maxRange, legendIndex, legendCount);
                            }
                        }

                        return null;
                    }

                    // Range i spans from the previous option's To (0 for the first) up to its own
                    // To. With To values 10, 20, 30 and legendIndex 1, the range is 10 to 20.
                    var range = ((IReadOnlyList<ILegendRangeOption>)plot.SizeLegend.RangeOptions)[legendIndex];
                    var min = legendIndex > 0 ? ((IReadOnlyList<ILegendRangeOption>)plot.SizeLegend.RangeOptions)[legendIndex - 1].To : 0;
                    var max = range.To;
                    return GetActionByRange(plot.SizeLegend.PointCollection, min, max, legendIndex, legendCount);
                default:
                    return null;
            }
        }

        /// <summary>
        /// Points with a null or non-double value are ignored. A point matches in [from, to), and
        /// the last legend item (currentIndex == lastIndex - 1) also accepts to. A point exactly at
        /// from wins at once; otherwise the last matching point in enumeration order is used. For
        /// example, with from 10 and to 20, values 12 and 15 give the action of 15.
        /// </summary>
        private static IAction GetActionByRange(IPointCollection<IPlotLegendPoint> points, double from, double to, int currentIndex, int lastIndex)
        {
            IPlotLegendPoint pointWithCorrectRange = null;
            foreach (var point in points)
            {
                if (point == null || point.Value == null)
                {
                    continue;
                }

                if (!(point.Value is double))
                {
                    continue;
                }

                double val = (double)point.Value;
                var action = val >= from && val < to ||
                    currentIndex == lastIndex - 1 && val == to
                    ? point.Action
                    : null;
                if (action == null)
                {
                    continue;
                }

                if (val == from)
                {
                    return action;
                }
                else
                {
                    // Generally points collection contains unique values, but there are cases when two adjacent legend points can have the same value
                    pointWithCorrectRange = point;
                }
            }

            return pointWithCorrectRange?.Action;
        }

        /// <summary>
        /// Only list legends with a type set map to a legend type; any other legend returns false,
        /// and AddActions skips it.
        /// </summary>
        private static bool GetLegendType(ChartLegend legend, out Enums.LegendType? legendType)
        {
            // Gets the LegendType property.
            legendType = null;
            if (!(legend is ChartLegendList legendList))
            {
                return false;
            }
            var type = legendList._option.type;
            if (type != null)
            {
                switch (type.GetValueOrDefault())
                {
                    case GrapeCity.DataVisualization.Options.LegendType.Color:
                        legendType = Enums.LegendType.Color;
                        return true;
                    case GrapeCity.DataVisualization.Options.LegendType.Size:
                        legendType = Enums.LegendType.Size;
                        return true;
                    case GrapeCity.DataVisualization.Options.LegendType.Shape:
                        legendType = Enums.LegendType.Shape;
                        return true;
                }
            }
            return false;
        }

        /// <summary>
        /// A template of the form "{Sales}" is replaced by the string value of the Sales field; for
        /// example, Sales = "High" gives "High". A missing or non-string value gives null, which is
        /// not plain. Any text that is not plain is replaced by the text parsed from the point's
        /// HTML tooltip.
        /// </summary>
        internal static string GetTooltipText(ChartSeries dataPoint)
        {
            var template = dataPoint.tooltip.template;
            var toolTip = IsPlainExpression(template) ? GetPointToolTipText(dataPoint, template.Substring(1, template.Length - 2)) : template; // {"items(1)"} -> "items(1)"

            if (!IsPlainTooltip(toolTip))
            {
                return GetHtmlTooltip(dataPoint);
            }

            return toolTip;
        }

        /// <summary>
        /// Gets the point's tooltip markup through its tooltip info interface and reduces it to
        /// lines of text.
        /// </summary>
        internal static string GetHtmlTooltip(ChartSeries dataPoint)
        {
            return ParsePlainTextFromHTML(((TooltipInfo)dataPoint.queryInterface("ITooltipInfo")).html());
        }

        /// <summary>
        /// Detects if some simple plain expression was set for tooltip, not complex one like
        /// "id=\"seriesid[vIndex][pIndex]_marker_0\" src=\"data:image/jpeg;base64. So it means literal between { and }.
        /// </summary>
        private static bool IsPlainExpression(string template)
        {
            // "{a}" qualifies. "{}" fails the length check, and "{a}{b}" fails because its inner
            // text contains braces.
            return template != null &&
                template.Length > 2 &&
                template[0] == '{' &&
                template[template.Length - 1] == '}' &&
                template.IndexOfAny(TooltipTemplateChars, 1, template.Length - 2) < 0;
        }

        private static string GetPointToolTipText(ChartSeries point, string expression)
        {
            // Returns null when the first item is not a dictionary, the key is missing, or the
            // value is not a string.
            var pointValues = point.items.FirstOrDefault() as Dictionary<string, object>;
            return pointValues != null && pointValues.TryGetValue(expression, out object value) ? value as string : null;
        }

        /// <summary>
        /// Checks whether tooltip text does not contain special symbols, as "{", "}", "<", ">", "&", quotes.
        /// </summary>
        internal static bool IsPlainTooltip(string text)
        {
            // "Total 5" is plain. " Total", "a<b" and an empty string are not.
            if (string.IsNullOrEmpty(text) || char.IsWhiteSpace(text[0]) || char.IsWhiteSpace(text[text.Length - 1]) ||
                text.IndexOfAny(NotPlainTooltipChars) >= 0)
            {
                return false; // not plain
            }

            // Any control character, such as a line break, or two spaces in a row marks the text
            // as not plain; for example, "Total  5" fails here.
            for (int i = 0; i < text.Length; ++i)
            {
                if (char.IsControl(text[i]) // new line, etc
                    || text[i] == ' ' && i > 0 && text[i - 1] == ' ' // consecutive spaces
                    )
                {
                    return false;
                }
            }

            return true;
        }

        /// <summary>
        /// For table type tooltip (series value: value1, series, value2, etc) parses values from HTML and makes multi line text, separated by \r\n.
        /// </summary>
        /// <param name="tooltipHtml">tooltip html markup</param>
        /// <returns>Multi line  string for tooltip of table type</returns>
        private static string ParsePlainTextFromHTML(string tooltipHtml)
        {
            // Blank markup gives null, which AddArea passes as the tooltip text.
            if (string.IsNullOrWhiteSpace(tooltipHtml))
            {
                return null;
            }
            // For markup with divs "Sales" and "10", the result is "Sales\r\n10".
            var allMatches = CaptureTooltipInnerText.Matches(tooltipHtml);
            var texts = new List<string>();
            foreach (var oneMatch in allMatches)
            {
                // extract value for each div like <div style="width: 70px; float: left; text-align: left">test</div>
                var innerText = ((Match)oneMatch).Groups["text"].Value.Trim();
                // Only "&nbsp;" is removed; other entities stay as they are. An empty div yields
                // an empty line.
                texts.Add(innerText.Replace("&nbsp;", ""));
            }

            if (texts.Count == 0)
            {
                // Markup without any matching div is returned whole, tags included.
                return tooltipHtml;// no capture: custom tooltip markup
            }

            // Trimming line breaks removes the empty lines produced by empty divs at the start or
            // end.
            return string.Join("\r\n", texts).Trim('\r', '\n');
        }

        private static PathEx GetSeriesShape(ChartSeries point, RectangleF area)
        {
            var pathEx = new PathEx();
            var circleModel = (ArcShape)((ShapeHolderBase)point.queryInterface("IShapeModel"))._shape();
            pathEx.AddArc(
                (float)(circleModel.center.x - circleModel.radius) * TwipsPerPx + area.Left,
                (float)(circleModel.center.y - circleModel.radius) * TwipsPerPx + area.Top,
                (float)circleModel.radius * 2 * TwipsPerPx,
                (float)circleModel.radius * 2 * TwipsPerPx,
                (float)(circleModel.startAngle * 180.0 / 3.141592653589793), (float)(circleModel.sweepAngle * 180.0 / 3.141592653589793));
            pathEx.CloseFigure();
            return pathEx;
        }

        private static PathEx GetDonutShape(ChartSeries point, RectangleF area)
        {
            var pathEx = new PathEx();
            var circleModel = (ArcShape)((ShapeHolderBase)point.queryInterface("IShapeModel"))._shape();

            pathEx.AddArc(
                (float)(circleModel.center.x - circleModel.innerRadius) * TwipsPerPx + area.Left,
                (float)(circleModel.center.y - circleModel.innerRadius) * TwipsPerPx + area.Top,
                (float)circleModel.innerRadius * 2 * TwipsPerPx,
                (float)circleModel.innerRadius * 2 * TwipsPerPx,
                (float)((circleModel.startAngle + circleModel.sweepAngle) * 180.0 / 3.141592653589793), (float)(-circleModel.sweepAngle * 180.0 / 3.141592653589793));
            pathEx.CloseFigure();
            return pathEx;
        }

        /// <summary>
        /// Converts the point's layout shape into a path in twips: rectangles, polygons and
        /// polylines point by point, and arcs as pie or donut slices with angles converted from
        /// radians to degrees. An arc whose outer and inner radii are equal adds nothing, so
        /// AddArea sees empty bounds. A shape of any other type also leaves the path empty.
        /// </summary>
        private static PathEx GetColumnShape(ChartSeries point, RectangleF area)
        {
            var pathEx = new PathEx();
            var shape = ((ShapeHolderBase)point.queryInterface("IShapeModel"))._shape();
            if (shape is RectangleShape rectangle)
            {
                pathEx.AddRectangle(new RectangleF(
                    (float)rectangle.leftTop.x * TwipsPerPx + area.Left,
                    (float)rectangle.leftTop.y * TwipsPerPx + area.Top,
                    (float)rectangle.size.width * TwipsPerPx,
                    (float)rectangle.size.height * TwipsPerPx));
            }
            else if (shape is PolygonShape polygon)
            {
                pathEx.AddPolygon(
                    polygon.points.Select(
                        p => new PointF((float)p.x * TwipsPerPx + area.Left, (float)p.y * TwipsPerPx + area.Top)).ToArray<PointF>());
            }
            else if (shape is PolylineShape polyline)
            {
                pathEx.AddLines(polyline.points.Select(
                    p => new Vector2((float)p.x * TwipsPerPx + area.Left, (float)p.y * TwipsPerPx + area.Top)).ToArray<Vector2>());
            }
            else if (shape is ArcShape circleModel && circleModel.radius != circleModel.innerRadius)
            {
                // A full 2π sweep is drawn as four half-sweep arcs alternating between the outer
                // and inner circle, so the outline closes as a ring.
                if (circleModel.sweepAngle == 6.2831853071795862)
                {
                    pathEx.AddArc(
                        (float)(circleModel.center.x - circleModel.radius) * TwipsPerPx + area.Left,
                        (float)(circleModel.center.y - circleModel.radius) * TwipsPerPx + area.Top,
                        (float)circleModel.radius * 2 * TwipsPerPx,
                        (float)circleModel.radius * 2 * TwipsPerPx,
                        (float)(circleModel.startAngle * 180.0 / 3.141592653589793), (float)(circleModel.sweepAngle * 180.0 / 3.141592653589793) / 2f);
                    pathEx.AddArc(
                        (float)(circleModel.center.x - circleModel.innerRadius) * TwipsPerPx + area.Left,
                        (float)(circleModel.center.y - circleModel.innerRadius) * TwipsPerPx + area.Top,
                        (float)circleModel.innerRadius * 2 * TwipsPerPx,
                        (float)circleModel.innerRadius * 2 * TwipsPerPx, 0,
                        (float)(-circleModel.sweepAngle * 180.0 / 3.141592653589793) / 2f);
                    pathEx.AddArc(
                        (float)(circleModel.center.x - circleModel.radius) * TwipsPerPx + area.Left,
                        (float)(circleModel.center.y - circleModel.radius) * TwipsPerPx + area.Top,
                        (float)circleModel.radius * 2 * TwipsPerPx,
                        (float)circleModel.radius * 2 * TwipsPerPx,
                        (float)(circleModel.startAngle * 180.0 / 3.141592653589793), -(float)(circleModel.sweepAngle * 180.0 / 3.141592653589793) / 2f);
                    pathEx.AddArc(
                        (float)(circleModel.center.x - circleModel.innerRadius) * TwipsPerPx + area.Left,
                        (float)(circleModel.center.y - circleModel.innerRadius) * TwipsPerPx + area.Top,
                        (float)circleModel.innerRadius * 2 * TwipsPerPx,
                        (float)circleModel.innerRadius * 2 * TwipsPerPx,
                        0,
                        (float)(circleModel.sweepAngle * 180.0 / 3.141592653589793) / 2f);
                    pathEx.CloseFigure();
                    return pathEx;
                }
                else
                {
                    pathEx.AddArc(
                        (float)(circleModel.center.x - circleModel.radius) * TwipsPerPx + area.Left,
                        (float)(circleModel.center.y - circleModel.radius) * TwipsPerPx + area.Top,
                        (float)circleModel.radius * 2 * TwipsPerPx,
                        (float)circleModel.radius * 2 * TwipsPerPx,
                        (float)(circleModel.startAngle * 180.0 / 3.141592653589793), (float)(circleModel.sweepAngle * 180.0 / 3.141592653589793));
                    // An inner radius under one pixel is treated as a pie slice. A partial slice
                    // closes through the center; a full circle needs no line.
                    if (circleModel.innerRadius < 1.0)
                    {
                        if (circleModel.sweepAngle < 6.2831853071795862)
                        {
                            pathEx.AddLineTo(
                                new Vector2(
                                (float)circleModel.center.x * TwipsPerPx + area.Left,
                                (float)circleModel.center.y * TwipsPerPx + area.Top));
                        }
                    }
                    else
                    {
                        // The donut's inner arc runs from the end angle back to the start angle,
                        // so the outline continues from where the outer arc ended.
                        pathEx.AddArc(
                            (float)(circleModel.center.x - circleModel.innerRadius) * TwipsPerPx + area.Left,
                            (float)(circleModel.center.y - circleModel.innerRadius) * TwipsPerPx + area.Top,
                            (float)circleModel.innerRadius * 2 * TwipsPerPx,
                            (float)circleModel.innerRadius * 2 * TwipsPerPx,
                            (float)((circleModel.startAngle + circleModel.sweepAngle) * 180.0 / 3.141592653589793), (float)(-circleModel.sweepAngle * 180.0 / 3.141592653589793));
                    }
                    pathEx.CloseFigure();
                }
            }
            // Candlestick points also get their wick rectangles added to the body shape.
            if (point is OhlcData candleStickModel)
            {
                pathEx.AddPath(GetCandleStickShape(candleStickModel, area));
            }
            return pathEx;
        }

        /// <summary>
        /// Adds thin rectangles above and below the body for the wicks. Pixels per unit come from
        /// body height divided by |open - close|. With a body of 20 px, open 10, close 5 and high
        /// 12, the upper wick is 20 × 2 / 5 = 8 px above the top. Equal open and close skip both
        /// wicks, and a null high or low fails its comparison and skips that wick.
        /// </summary>
        private static PathEx GetCandleStickShape(OhlcData candleStickModel, RectangleF area)
        {
            var pathEx1 = new PathEx();
            var point = (RectangleShape)((ShapeHolderBase)candleStickModel.queryInterface("IShapeModel"))._shape();
            double? high = candleStickModel.high;
            double? low = candleStickModel.low;
            var open = candleStickModel.open ?? 0;
            var closed = candleStickModel.close ?? 0;
            // The wick is placed one pixel left of the body's horizontal center.
            var centerX = (float)(point.leftTop.x + (point.rightTop.x - point.leftTop.x) / 2.0) - 1.0f;

            if (open < high && open != closed)
            {
                var y1 = point.leftTop.y;
                var v1 = Math.Abs(point.leftTop.y - point.rightBottom.y);
                var v2 = high - open;
                var v3 = v1 * v2;
                var v4 = Math.Abs(open - closed);
                var v5 = v3 / v4;
                var e1 = y1 - v5;
                var y2 = (float)e1;
                pathEx1.AddRectangle(
                    new RectangleF(
                        centerX * TwipsPerPx + area.Left,
                        y2 * TwipsPerPx + area.Top,
                        45, ((float)point.leftTop.y - y2) * TwipsPerPx));
            }

            if (closed > low && open != closed)
            {
                var y1 = point.rightBottom.y;
                var v1 = Math.Abs(point.leftTop.y - point.rightBottom.y);
                var v2 = closed - low;
                var v3 = v1 * v2;
                var v4 = Math.Abs(open - closed);
                var v5 = v3 / v4;
                var e1 = y1 + v5;
                var y2 = (float)e1;
                pathEx1.AddRectangle(
                    new RectangleF(
                        centerX * TwipsPerPx + area.Left,
                        (float)point.rightBottom.y * TwipsPerPx + area.Top,
                        45, (y2 - (float)point.rightBottom.y) * TwipsPerPx));
            }
            return pathEx1;
        }

        /// <summary>
        /// An action is empty when it is null or sets none of: apply parameters, bookmark link,
        /// drillthrough report name, drillthrough parameters, hyperlink.
        /// </summary>
        private static bool IsEmptyAction(PageReportModel.Action action)
        {
            return action == null ||
                    action.ApplyParameters == null &&
                    action.BookmarkLink.IsNullOrEmpty() &&
                    action.Drillthrough.ReportName.IsNullOrEmpty() &&
                    action.Drillthrough.Parameters.Count == 0 &&
                    action.Hyperlink.IsNullOrEmpty();
        }

        /// <summary>
        /// Gets the value stored under the key in the first item of the model if exists.
        /// </summary>
        /// <param name="keyDefinition">keyDefinition.</param>
        /// <param name="item">data point model.</param>
        /// <returns></returns>
        private static object GetDataPoint(string keyDefinition, DataPointModel item)
        {
            object dataPoint = item.items.FirstOrDefault();

            if (dataPoint == null)
                return null;

            var point = dataPoint as Dictionary<string, object>;
            if (point != null)
            {
                var value = point.TryGetValue(keyDefinition, out object val);

                if (value)
                {
                    return val;
                }
            }

            return null;
        }

        /// <summary>
        /// Two nulls match, and one null never matches. Values of the same type use Equals. A
        /// DateTime first value is compared by ticks with a wrapped date second value. A decimal
        /// first value converts the other to decimal. Other convertible pairs compare as doubles,
        /// so int 5 equals double 5.0. A failed conversion, such as "abc" against 5, is caught and
        /// gives false.
        /// </summary>
        private static bool CompareDataPointValue(object value1, object value2)
        {
            if (value1 == null && value2 == null)
            {
                return true;
            }

            if (value1 == null || value2 == null)
            {
                return false;
            }

            if (value1.GetType() == value2.GetType())
            {
                return value1.Equals(value2);
            }

            // Only the order DateTime first and wrapper second is handled here; kind is ignored.
            if (value1 is DateTime dt1 && value2 is DateTimeWrapper dt2w)
            {
                return dt2w.getLocalDateTime()?.Ticks == dt1.Ticks; // we do no care about kind etc
            }

            try
            {
                if (value1 is decimal decValue1)
                {
                    return decValue1 == Convert.ToDecimal(value2);
                }

                if (value1 is IConvertible v11 && value2 is IConvertible v22)
                {
                    return Convert.ToDouble(v11) == Convert.ToDouble(v22);
                }
            }
            catch
            {
                // not comparable
            }

            return false;
        }
    }
}
