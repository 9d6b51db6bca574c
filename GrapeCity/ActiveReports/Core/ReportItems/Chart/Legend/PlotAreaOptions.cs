/*
 * Builds the single plot-area configuration for a chart: the plot area's outline, background fill,
 * padding and axes, then X-axis label templates for plots with labeled category groupings, then
 * color, size and shape legend options for every plot. Axes are sorted by the integer value of
 * their type before they are converted. Each legend list holds one entry per plot, and the lists
 * are appended color first, then size, then shape. A legend type that a plot's definition does not
 * support keeps its entry but gets position None. IsLegendsMergeApplied decides whether a plot's
 * shape legend joins its color legend's merge list and the reverse.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Rdl.Tools;
using GrapeCity.Enterprise.Data.Expressions;
using DvOptions = GrapeCity.DataVisualization.Options;
using PageModel = GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class PlotAreaOptions
    {
        /// <summary>
        /// Returns a list that always holds exactly one PlotPosition, which is also the object
        /// whose axes receive label templates and whose legends list is filled at the end.
        /// </summary>
        public static List<PlotAreaConfig> GetPlotAreaOptions(IChart chart, bool animationEnabled)
        {
            // "Black" is the fallback stroke colour handed to the line-style helper for the
            // plot-area outline.
            var lineStyle = LineStyleHelper.GetLineStyle(chart.PlotArea.Style, animationEnabled, "Black");
            var plotAreaOption = new
                PlotPosition()
                {
                    plotAreaStyle = new StrictCloneableOption()
                    {
                        stroke = lineStyle.stroke,
                        strokeWidth = lineStyle.strokeWidth,
                        strokeDasharray = lineStyle.strokeDasharray
                    },
                    innerPlotAreaStyle = new StrictCloneableOption { fill = ChartUtility.CreateColorOption(chart.PlotArea.Style.BackgroundColor) },
                    padding = PaddingFactory.GetPaddings(chart.PlotArea.Style),
                    axes = AxisOptionsBuilder.GetChartAxisOptions(chart.PlotArea.Axes.OrderBy(a => (int)a.Type), chart.Plots, animationEnabled)
                };

            // A plot qualifies only if at least one category grouping has a non-empty label; it
            // then yields its name and the names of all its groupings, labeled or not, in order.
            // The query is lazy and runs inside the foreach below.
            var labelPlots = chart.Plots.Where(a =>
                    a.Definition.CategoryGroupings.Any() &&
                    a.Definition.CategoryGroupings.Any(cg => !cg.Label.IsNullOrEmpty()))
                .Select(a => a.Definition)
                .Select(a => new Tuple<string, List<string>>(a.Name,
                    a.CategoryGroupings.Select(cg => GetCategoryName(cg)).ToList()));
            // Only X axes get label templates; if there are none, the label plots are ignored.
            var axes = new List<IAxis2>(plotAreaOption.axes.Where(a => a.type == DvOptions.AxisType.X));
            if (axes.Any())
            {
                foreach (var labelPlot in labelPlots)
                {
                    // Uses the X axis whose plots list names this plot, else the first X axis;
                    // when two plots land on the same axis, the later one overwrites the earlier
                    // one's templates.
                    var axis = axes.Where(a => a.plots.Contains(labelPlot.Item1)).FirstOrDefault() ?? axes.First();
                    var plotCatNameList = labelPlot.Item2;
                    string catersian = null;
                    List<string> catersians = new List<string>();
                    foreach (string metaNameSection in plotCatNameList)
                    {
                        // A category name N becomes the template "{N.value}", one template per
                        // grouping.
                        catersian = "{" + metaNameSection +
                                    ".value}";
                        catersians.Add(catersian);
                    }

                    axis.labelTemplate = catersians;
                }
            }

            var colorOption =
                new List<ILegendOptions>(chart.Plots.Select(a =>
                {
                    var option = LegendBuilder.GetLegendOption(a.ColorLegend, animationEnabled);
                    var isSupported = a.Definition.SupportedLegends.Contains(LegendType.Color);
                    // Unsupported legends keep their entry but get position None, so the three
                    // lists stay one entry per plot.
                    option.position = isSupported ? option.position : DvOptions.LegendPosition.None;

                    // merge with shape legend
                    option.merge = new List<LegendItem6>
                    {
                        new PlotLegendOptions
                        {
                            plotName = a.Name,
                            type = DvOptions.LegendType.Color
                        }
                    };

                    // The shape legend joins this color legend only if the plot supports shape
                    // legends, the shape legend is not hidden and IsLegendsMergeApplied agrees.
                    if (a.Definition.SupportedLegends.Contains(LegendType.Shape) && !a.ShapeLegend.Hidden &&
                        IsLegendsMergeApplied(a.Definition.ShapeSeries, a.Definition.ColorSeries))
                        option.merge.Add(new PlotLegendOptions()
                        {
                            plotName = a.Name,
                            type = DvOptions.LegendType.Shape
                        });

                    // Pyramid and funnel plots list color legend items in reversed order.
                    if (a.Type == PlotType.Pyramid || a.Type == PlotType.Funnel)
                        option.sortOrder = DvOptions.SortOrder.Reversed;

                    return option;
                }));
            var sizeOption =
                new List<ILegendOptions>(chart.Plots.Select(a =>
                {
                    var option = LegendBuilder.GetLegendOption(a.SizeLegend, animationEnabled);
                    var isSupported = a.Definition.SupportedLegends.Contains(LegendType.Size);
                    option.position = isSupported ? option.position : DvOptions.LegendPosition.None;
                    // Size legends get a merge entry naming their plot only when the chart has
                    // more than one plot; with one plot, merge stays as GetLegendOption returned
                    // it.
                    if (chart.Plots.Count > 1)
                    {
                        option.merge = new List<LegendItem6> { new PlotLegendOptions()
                        {
                            plotName = a.Name,
                            type = DvOptions.LegendType.Size
                        } };
                    }

                    return option;
                }));
            var shapeOption =
                new List<ILegendOptions>(chart.Plots.Select(a =>
                {
                    var option = LegendBuilder.GetLegendOption(a.ShapeLegend, animationEnabled);
                    var isSupported = a.Definition.SupportedLegends.Contains(LegendType.Shape);
                    option.position = isSupported ? option.position : DvOptions.LegendPosition.None;

                    // merge with color legend
                    option.merge = new List<LegendItem6>
                    {
                        new PlotLegendOptions()
                        {
                            plotName = a.Name,
                            type = DvOptions.LegendType.Shape
                        }
                    };

                    // Mirror of the color-legend rule, but it checks Color support; the hidden
                    // test still reads the shape legend.
                    if (a.Definition.SupportedLegends.Contains(LegendType.Color) && !a.ShapeLegend.Hidden &&
                        IsLegendsMergeApplied(a.Definition.ShapeSeries, a.Definition.ColorSeries))
                        option.merge.Add(new PlotLegendOptions()
                        {
                            plotName = a.Name,
                            type = DvOptions.LegendType.Color
                        });

                    // A shape legend that merged with nothing, and has no icon colour, gets black
                    // icons.
                    if (option.merge.Count == 1 && option.style.iconColor == null)
                        option.style.iconColor = ChartUtility.CreateColorOption("Black");

                    return option;
                }));

            // The order of these three AddRange calls fixes the legend order: all color legends,
            // then all size, then all shape.
            plotAreaOption.legends = new List<ILegendOptions>();
            plotAreaOption.legends.AddRange(colorOption);
            plotAreaOption.legends.AddRange(sizeOption);
            plotAreaOption.legends.AddRange(shapeOption);
            return new List<PlotAreaConfig>() { plotAreaOption };
        }

        /// <summary>
        /// Returns true only when the color mode is not DataValues, both or neither mode is
        /// SeriesGroups, two Custom modes share a field, position and orientation match, text and
        /// box styles match, and the shape title and shape action are both empty.
        /// </summary>
        public static bool IsLegendsMergeApplied(ShapeLegendSeries shapeSeries, ColorLegendSeries colorSeries)
        {
            if (colorSeries.Mode == LegendMode.DataValues)
                return false;
            if (shapeSeries.Mode == LegendMode.SeriesGroups && colorSeries.Mode != LegendMode.SeriesGroups)
                return false;
            if (shapeSeries.Mode != LegendMode.SeriesGroups && colorSeries.Mode == LegendMode.SeriesGroups)
                return false;
            if (shapeSeries.Mode == LegendMode.Custom && colorSeries.Mode == LegendMode.Custom &&
                shapeSeries.Field != colorSeries.Field)
                return false;
            if (shapeSeries.Position != colorSeries.Position || shapeSeries.Orientation != colorSeries.Orientation)
                return false;
            if (!colorSeries.Action.IsEmpty() && !shapeSeries.Action.IsEmpty())
                return false;
            if (TextStylesDiffer(shapeSeries.TextStyle, colorSeries.TextStyle))
                return false;
            if (LegendStylesDiffer(shapeSeries.Style, colorSeries.Style))
                return false;

            // These two checks reject any non-empty shape title, whatever the color title is, so
            // only an empty shape title gets past them.
            if (colorSeries.Title.IsNullOrEmpty() && !shapeSeries.Title.IsNullOrEmpty())
                return false;
            if (!colorSeries.Title.IsNullOrEmpty() && !shapeSeries.Title.IsNullOrEmpty())
                return false;
            // The outer condition is always true here because the shape title is empty; both
            // actions being non-empty was rejected above, so this returns true unless only the
            // shape action is set.
            if (colorSeries.Title.IsNullOrEmpty() && shapeSeries.Title.IsNullOrEmpty() ||
                !colorSeries.Title.IsNullOrEmpty() && shapeSeries.Title.IsNullOrEmpty())
                if (colorSeries.Action.IsEmpty() && shapeSeries.Action.IsEmpty() ||
                    !colorSeries.Action.IsEmpty() && shapeSeries.Action.IsEmpty())
                    return true;

            return false;
        }

        /// <summary>
        /// A labeled grouping is named from the hash code of its label expression; otherwise the
        /// display text of its first group expression is used, and First() throws if there is none.
        /// </summary>
        private static string GetCategoryName(CategoryGrouping grouping)
        {
            if (!grouping.Label.IsNullOrEmpty())
                return ChartUtility.GetCategoryLabelName(grouping.Label.GetHashCode().ToString());
            return ChartUtility.GetCategoryFieldName(
                DvOptionBuilder.GetDisplayText(grouping.Grouping.GroupExpressions.First(), true));
        }

        /// <summary>
        /// Compares the six font and text properties with expression inequality; any one mismatch
        /// counts as a difference.
        /// </summary>
        private static bool TextStylesDiffer(PageModel.Style first, PageModel.Style second)
        {
            return first.FontFamily != second.FontFamily ||
                   first.FontSize != second.FontSize ||
                   first.FontStyle != second.FontStyle ||
                   first.FontWeight != second.FontWeight ||
                   first.Color != second.Color ||
                   first.TextDecoration != second.TextDecoration;
        }

        /// <summary>
        /// Background and all four paddings must match exactly. Border colour, width and style are
        /// compared with the defaults "Black", "1pt" and "None".
        /// </summary>
        private static bool LegendStylesDiffer(PageModel.Style first, PageModel.Style second)
        {
            if (first.BackgroundColor != second.BackgroundColor)
                return true;
            if (first.PaddingBottom != second.PaddingBottom || first.PaddingLeft != second.PaddingLeft ||
                first.PaddingRight != second.PaddingRight || first.PaddingTop != second.PaddingTop)
                return true;

            return BorderValueDiffers(first.Border.Color, second.Border.Color, "Black") ||
                   BorderValueDiffers(first.Border.Width, second.Border.Width, "1pt") ||
                   BorderValueDiffers(first.Border.Style, second.Border.Style, "None");
        }

        /// <summary>
        /// Equal values never differ. If one side is inherited, the pair differs only when the
        /// other side is not the default: for width, inherited against "1pt" matches, but inherited
        /// against "2pt" differs.
        /// </summary>
        private static bool BorderValueDiffers(ExpressionInfo first, ExpressionInfo second, string defaultValue)
        {
            if (!(first != second))
                return false;

            var firstInherited = PageModel.StyleExpressionExtensions.IsInheritedValue(first);
            var secondInherited = PageModel.StyleExpressionExtensions.IsInheritedValue(second);
            if (firstInherited && second != (ExpressionInfo)defaultValue ||
                secondInherited && first != (ExpressionInfo)defaultValue)
                return true;

            // Reached when the values are unequal and any inherited side's partner equals the
            // default; the pair differs only if neither side is inherited.
            return !firstInherited && !secondInherited;
        }
    }
}
