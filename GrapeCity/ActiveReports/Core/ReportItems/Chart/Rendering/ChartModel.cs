/*
 * Builds read-only snapshots of a laid-out chart for rendering: its header and footer bounds, plot
 * areas, legends, axis rectangles and data points. The ChartModel constructor builds one
 * PlotAreaModel per plot area; each of those builds a LegendModel per legend and a PlotModel per
 * plot in its first plots pane, and each PlotModel builds a PointModel per point. Every element's
 * bounds come from the shared static ChartModel.GetShapeBounds, which reduces a layout shape to an
 * axis-aligned RectangleF. The constructors cast their interface arguments to concrete view
 * classes, so an argument of another class fails with InvalidCastException.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Rendering.Tools;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering
{
    /// <summary>
    /// Legend model
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    public struct LegendModel
    {
        /// <summary>
        /// Initialize
        /// </summary>
        /// <param name="legend">Widget legend</param>
        internal LegendModel(ILegendMarker legend)
        {
            // Title, shape, options, position and items are read from the concrete legend class,
            // so the interface alone is not enough here.
            var legendToWidget = (ItemizedLegend)legend;

            this.Title = legendToWidget.title;
            this.Bounds = ChartModel.GetShapeBounds(legendToWidget._shape());
            // A missing widget legend type becomes its enum's default value first; GetLegendType
            // then maps any value other than Size or Shape to Color.
            this.Type = ChartModel.GetLegendType(legendToWidget._option.type.GetValueOrDefault());

            var tempPosition = Position.Right;
            // The widget position is converted through its name, so the two Position enums are
            // matched by member name, not by numeric value.
            Enum.TryParse(legendToWidget.position.ToString(), out tempPosition);
            this.Position = tempPosition;

            // Only each item's title and visibility are kept; ToArray fixes the list at
            // construction time.
            this.Items = ((IEnumerable<ILegendItemModel>)legendToWidget.items)
                .Select(i => new LegendItemModel(i.title, i.visible))
                .ToArray();
        }

        /// <summary>
        /// Elements
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public LegendItemModel[] Items { get; }
        /// <summary>
        /// Title
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public string Title { get; }
        /// <summary>
        /// Bounds
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public RectangleF Bounds { get; }
        /// <summary>
        /// Type
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public LegendType Type { get; }
        /// <summary>
        /// Position
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public Position Position { get; }
    }

    /// <summary>
    /// Legend item model
    /// </summary>
    public struct LegendItemModel
    {
        /// <summary>
        /// Initialize
        /// </summary>
        /// <param name="title">Title</param>
        /// <param name="visibile">be visibile?</param>
        internal LegendItemModel(string title, bool visibile)
        {
            this.Title = title;
            this.Visibile = visibile;
        }

        /// <summary>
        /// Title
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public string Title { get; }
        /// <summary>
        /// Be visibile?
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool Visibile { get; }
    }

    /// <summary>
    /// Plot model
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    public sealed class PlotModel
    {
        /// <summary>
        /// Initialize
        /// </summary>
        /// <param name="plot">Widget plot</param>
        internal PlotModel(IPlotModel plot)
        {
            Name = plot.option.name;
            // With swapped axes the x-axis view's rectangle is stored as AxisYBounds and the
            // y-axis view's as AxisXBounds, so the two properties follow the swapped roles rather
            // than the view names.
            if (plot.option.config.swapAxes)
            {
                AxisYBounds = ConvertToRectangleF(((CartesianPlotView3)plot)._xAxisView()._rectangle());
                AxisXBounds = ConvertToRectangleF(((CartesianPlotView3)plot)._yAxisView()._rectangle());
            }
            else
            {
                AxisXBounds = ConvertToRectangleF(((CartesianPlotView3)plot)._xAxisView()._rectangle());
                AxisYBounds = ConvertToRectangleF(((CartesianPlotView3)plot)._yAxisView()._rectangle());
            }
            // Every point of the plot becomes a PointModel, each computing its own bounds, colors
            // and tooltip.
            Points = ((IEnumerable<IPointModel>)plot.points).Select(p => new PointModel(p)).ToList();

        }

        /// <summary>
        /// Converts the double-based layout rectangle to float, so very large or very precise
        /// coordinates may lose precision.
        /// </summary>
        private static RectangleF ConvertToRectangleF(IRectangle e)
        {
            var result = new RectangleF((float)e.left, (float)e.top, (float)e.width, (float)e.height);

            return result;
        }
        /// <summary>
        /// Name
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public string Name { get; }
        /// <summary>
        /// Bounds for X axis
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public RectangleF? AxisXBounds { get; }
        /// <summary>
        /// Bounds for Y axis
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public RectangleF? AxisYBounds { get; }
        /// <summary>
        /// Elements
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public List<PointModel> Points { get; }
    }

    /// <summary>
    /// Point model
    /// </summary>
    public class PointModel
    {
        /// <summary>
        /// Initialize
        /// </summary>
        /// <param name="point">Widget point</param>
        internal PointModel(IPointModel point)
        {
            var datum = (IPointView2)point;
            var itemFrame = (DataBinding)point;
            // A null fill, stroke or symbol fill gives a null color instead of an exception,
            // because the cast of null succeeds and the ?. stops there.
            var backGroundColor = ((ColorValue2)point.style.fill)?.color;
            var borderColor = ((ColorValue2)point.style.stroke)?.color;
            var markerColor = ((ColorValue2)point.style.symbolStyle.fill)?.color;
            Value = (double?)itemFrame.value;
            // Any exception while measuring the shape yields an empty rectangle, so one point with
            // unusable geometry does not stop the rest of the model from being built.
            try
            {
                Bounds = ChartModel.GetShapeBounds(datum._shape());
            }
            catch
            {
                Bounds = RectangleF.Empty;
            }

            BackGroundColor = backGroundColor.ToColor();
            BorderColor = borderColor.ToColor();
            MarkerBackGroundColor = markerColor.ToColor();
            Label = itemFrame.dataLabel?.text;
            // The raw template is kept alongside the resolved ToolTip text.
            ToolTipTemplate = itemFrame.tooltip.template;

            // The template is treated as a single field name in braces: Trim strips every leading
            // and trailing brace, so "{Sales}" and "{{Sales}}" both look up "Sales". Text around
            // the field is not parsed, so "Total: {Sales}" looks up "Total: {Sales". ToolTip stays
            // null when the template is blank or the key is not found.
            if (!string.IsNullOrWhiteSpace(itemFrame.tooltip.template))
            {
                // If the first item is missing or is not a Dictionary<string, object>, tempItem is
                // null and no lookup is made.
                var tempItem = ((IEnumerable<object>)itemFrame.items).FirstOrDefault() as Dictionary<string, object>;
                object value = null;
                tempItem?.TryGetValue(ToolTipTemplate.Trim('}', '{'), out value);
                ToolTip = value?.ToString();
            }
        }

        /// <summary>
        /// Area
        /// </summary>
        public RectangleF Bounds { get; }
        /// <summary>
        /// Background color
        /// </summary>
        public Color BackGroundColor { get; }
        /// <summary>
        /// Border color
        /// </summary>
        public Color BorderColor { get; }
        /// <summary>
        /// Marker background color
        /// </summary>
        public Color MarkerBackGroundColor { get; }
        /// <summary>
        /// Value
        /// </summary>
        public double? Value { get; }
        /// <summary>
        /// Label
        /// </summary>
        public string Label { get; }
        /// <summary>
        /// ToolTip
        /// </summary>
        public string ToolTip { get; }
        /// <summary>
        /// ToolTipTemplate
        /// </summary>
        public string ToolTipTemplate { get; }
    }

    /// <summary>
    /// Plot model
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    public sealed class PlotAreaModel
    {
        /// <summary>
        /// Initialize
        /// </summary>
        /// <param name="plotArea">Widget plot area</param>
        internal PlotAreaModel(IPlotAreaModel plotArea)
        {
            // The area's bounds come from its first shape only; with no shapes, null reaches
            // GetShapeBounds, whose default branch returns an empty rectangle.
            Bounds = ChartModel.GetShapeBounds(((IEnumerable<IShape>)((PlotAreaView)plotArea).shapes).FirstOrDefault());
            Legends = ((IEnumerable<ILegendMarker>)plotArea.legends).Select(l => new LegendModel(l)).ToList();
            // Only the first plots pane is read, and First throws InvalidOperationException when
            // the area has no panes.
            Plots = ((IEnumerable<IPlotModel>)((IEnumerable<IPlotsPaneModel>)plotArea.plotsPanes).First().plots).Select(p => new PlotModel(p)).ToList();
        }

        /// <summary>
        /// Bounds
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public RectangleF Bounds { get; }
        /// <summary>
        /// Legends
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public IEnumerable<LegendModel> Legends { get; }
        /// <summary>
        /// Plots
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public IEnumerable<PlotModel> Plots { get; }
    }

    /// <summary>
    /// Chart model
    /// </summary>
    [EditorBrowsable(EditorBrowsableState.Never)]
    public sealed class ChartModel
    {
        /// <summary>
        /// Initialize
        /// </summary>
        /// <param name="chart">Widget chart</param>
        /// <param name="actions">Actions</param>
        internal ChartModel(IChartLayoutOptions chart, IDictionary <string, Extensibility.Rendering.Components.IAction > actions)
        {
            Actions = actions;

            // A missing header or footer leaves its bounds null, which is distinct from an empty
            // rectangle.
            if (chart.header != null)
            {
                HeaderBounds = GetShapeBounds(((TitleElement2)chart.header)._shape());
            }
            if (chart.footer != null)
            {
                FooterBounds = GetShapeBounds(((TitleElement)chart.footer)._shape());
            }

            PlotAreas = ((IEnumerable<IPlotAreaModel>)chart.plotAreas).Select(p => new PlotAreaModel(p)).ToList();
        }

        /// <summary>
        /// Actions
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public IDictionary<string, Extensibility.Rendering.Components.IAction> Actions { get; }
        /// <summary>
        /// Header bounds
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public RectangleF? HeaderBounds { get; }
        /// <summary>
        /// Footer bounds
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public RectangleF? FooterBounds { get; }
        /// <summary>
        /// Plot areas
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public IEnumerable<PlotAreaModel> PlotAreas { get; }

        /// <summary>
        /// Reduces a layout shape to its axis-aligned bounding rectangle, returning an empty
        /// RectangleF for null, for unrecognised shape types and on a NullReferenceException.
        /// </summary>
        internal static RectangleF GetShapeBounds(IShape shape)
        {
            try
            {
                switch (shape)
                {
                    case RotatedRectangle datumLine:
                        // A rotated rectangle with non-negative size uses its left-top corner and
                        // size directly; otherwise the box is spanned by its corner points. For
                        // example, points (10,5), (4,9) and (8,2) give x=4, y=2, width 10-4=6 and
                        // height 9-2=7.
                        if (datumLine.size.height >= 0 && datumLine.size.width >= 0)
                        {
                            return new RectangleF((float)datumLine.leftTop.x, (float)datumLine.leftTop.y, (float)datumLine.size.width, (float)datumLine.size.height);
                        }
                        else
                        {
                            var x = (float)((IEnumerable<IPoint2>)datumLine.points).Select(s => s.x).Min();
                            var y = (float)((IEnumerable<IPoint2>)datumLine.points).Select(s => s.y).Min();
                            var w = (float)((IEnumerable<IPoint2>)datumLine.points).Select(s => s.x).Max() - x;
                            var h = (float)((IEnumerable<IPoint2>)datumLine.points).Select(s => s.y).Max() - y;

                            return new RectangleF(x, y, w, h);
                        }
                    // Bars are polygons, and their bounds are the minimum and maximum of the point
                    // coordinates.
                    case PolygonShape3 datumBar:
                        {
                            var left = (float)((IEnumerable<IPoint2>)datumBar.points).Select(s => s.x).Min();
                            var top = (float)((IEnumerable<IPoint2>)datumBar.points).Select(s => s.y).Min();
                            var width = (float)((IEnumerable<IPoint2>)datumBar.points).Select(s => s.x).Max() - left;
                            var height = (float)((IEnumerable<IPoint2>)datumBar.points).Select(s => s.y).Max() - top;

                            return new RectangleF(left, top, width, height);
                        }
                    // Areas and lines are measured the same way as bars, from the extremes of
                    // their points.
                    case PolylineShape datumArea:
                        {
                            var left = (float)((IEnumerable<IPoint2>)datumArea.points).Select(s => s.x).Min();
                            var top = (float)((IEnumerable<IPoint2>)datumArea.points).Select(s => s.y).Min();
                            var width = (float)((IEnumerable<IPoint2>)datumArea.points).Select(s => s.x).Max() - left;
                            var height = (float)((IEnumerable<IPoint2>)datumArea.points).Select(s => s.y).Max() - top;

                            return new RectangleF(left, top, width, height);
                        }
                    // The box encloses the full circle around the center, ignoring the sector's
                    // angles; center (50,40) with radius 20 gives (30,20,40,40).
                    case AnnularSector datumCircle:
                        return new RectangleF((float)(datumCircle.center.x - datumCircle.radius), (float)(datumCircle.center.y - datumCircle.radius), (float)datumCircle.radius * 2, (float)datumCircle.radius * 2);
                    default:
                        // Any other shape type, including null, produces an empty rectangle rather
                        // than an error.
                        return default;
                }
            }
            catch (NullReferenceException)
            {
                return default;
            }
        }

        /// <summary>
        /// Maps the widget legend type to the report LegendType by case, with Color for null and
        /// any unlisted value.
        /// </summary>
        internal static LegendType GetLegendType(GrapeCity.DataVisualization.Options.LegendType? type)
        {
            switch (type)
            {
                case GrapeCity.DataVisualization.Options.LegendType.Color:
                    return LegendType.Color;
                case GrapeCity.DataVisualization.Options.LegendType.Size:
                    return LegendType.Size;
                case GrapeCity.DataVisualization.Options.LegendType.Shape:
                    return LegendType.Shape;
                default:
                    return LegendType.Color;
            }
        }
    }
}
