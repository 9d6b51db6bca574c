/*
 * Lays out and draws a series as a closed filled polygon through the locations of its point views,
 * and provides the axis builders, axis view and axis title layout used with it.
 * ParallelAxisBuilder turns a plot's coordinate system type into a ParallelAxisDefinition with a
 * vertical or horizontal orientation. ParallelAxisViewBuilder then reads that orientation back to
 * choose a CategoryAxisView or a ParallelAxisView. ParallelAxisView turns off ticks, tick labels,
 * grid lines and the unit label, and gives its title to ParallelAxisTitleLayout. That layout
 * places the title box against the axis rectangle, treating the first and last traversed axes
 * differently from the rest.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelLineSeries<A, B>
       : ParallelSeriesBase<A, B, IParallelPointView>
       where A : PlotDefinition2
       where B : ISeriesConfig, IDefinitionProvider<A>
    {

        /// <summary>
        /// Closed shape built by LayoutCore; it stays null until a layout finds at least one point
        /// location, and DrawSeries draws nothing while it is null.
        /// </summary>
        private IPolylineShape polyline;
        public ParallelLineSeries(B config, DataSeries2 series)
            : base(config, series)
        {
        }
        protected override void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base.LayoutCore(renderer, bounds, context);
            // Parallel coordinate lists: index i of xValues and yValues together form one vertex.
            List<double> xValues = new List<double>();
            List<double> yValues = new List<double>();
            IParallelPointView[] pointViews = _getParallelPointViews();
            if (pointViews.Length != 0)
            {
                foreach (IParallelPointView pointView in pointViews)
                {
                    IPoint2 location = pointView._getLocation();
                    // Point views with no location are skipped, so they add no vertex to the
                    // shape.
                    if (location != null)
                    {
                        ArrayExtensions.Append(xValues, new double[] { location.x });
                        ArrayExtensions.Append(yValues, new double[] { location.y });
                    }
                }
                // Repeating the first vertex at the end closes the outline, so three points become
                // four vertices with the last equal to the first.
                ArrayExtensions.Append(xValues, new double[] { ArrayExtensions.Get<double>(xValues, 0) });
                ArrayExtensions.Append(yValues, new double[] { ArrayExtensions.Get<double>(yValues, 0) });
            }
            if (xValues.Count > 0 && yValues.Count > 0)
                polyline = new PolygonShape(xValues, yValues, BuildBaseStyle(), null, null);
        }
        protected override void DrawSeries(IChartRenderer renderer, IRenderContext context)
        {
            if (polyline == null)
                return;
            // Styles are recomputed just before drawing so that the current selection and hover
            // state are reflected each time the series is drawn.
            ApplyStateStyle(polyline._getStyle(), context);
            polyline.Draw(renderer);
        }

        protected override IParallelPointView CreatePointView(CategoryValue category, DataPoint3 point)
        {
            // Points that are null or have a null raw value get no view, so they take no part in
            // the polygon.
            if (point != null && point._getValue().rawValue != null)
                return new ParallelPointView(this, category, point);
            return null;
        }
        protected override void ApplyPostStyle(IStyle2 style)
        {
            // The palette's default color is applied first so that a series color, when present,
            // overrides it; with no series color the palette default remains.
            StyleBuilder._applyFill(style, _getParallelPlotView()._getPlotDefinition()._getPaletteColorProvider()
                ._defaultColor());
            IColor seriesColor = _getSeriesColor();
            if (seriesColor != null)
                style.fill = seriesColor;
        }
        private IStyle2 BuildBaseStyle()
        {
            IStyle2 style = default(IStyle2);
            double? noValue = default(double?);
            // Starts from a style with every optional value left empty, so only what the following
            // steps set takes effect.
            style = StyleBuilder
               ._buildStyle(noValue, null, noValue, null, noValue, null, null);
            // A zero stroke width leaves the polygon drawn by its fill alone.
            style.strokeWidth = 0.0;
            ApplyPostStyle(style);
            ApplyStyleOptions(style);
            return style;
        }
        private void ApplyStateStyle(IStyle2 style, IRenderContext context)
        {
            // Clearing first keeps styles from an earlier state, such as a past hover, from
            // carrying over into this draw.
            StyleBuilder._clearStyle(style);
            StyleBuilder._applyStyle(style, BuildBaseStyle());
            // Selection styles are layered in a fixed order: the DV config option, then the plot
            // config option, then for selected series the style passed in through the render
            // context, so each later one is applied on top of the earlier ones.
            if (HasSelection())
            {
                if (_isSelected())
                {
                    csl._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()
                       ._getDvConfigOption().selectedStyle);
                    csl._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()
                       ._plotConfigOption.selectedStyle);
                    if (context.apiSelectedStyle != null)
                        csl._applyDataPointStyleOption(style, context.apiSelectedStyle);
                }
                else
                {
                    csl._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()
                       ._getDvConfigOption().unselectedStyle);
                    csl._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()
                       ._plotConfigOption.unselectedStyle);
                }
            }
            // Hover is applied last, on top of any selection or unselection style.
            if (_isHover())
                csl._applyDataPointStyleOption(style, _getParallelPlotView()._getPlotDefinition()._plotConfigOption
                   .hoverStyle);
        }
    }
}
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelAxisBuilder
       : IAxisDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;
        private string typeValue;
        private double priorityValue;

        public ParallelAxisBuilder()
        {
            name = "Parallel";
            type = "EllipsisAxis";
            // Priority comes from an embedded numeric table rather than a literal.
            priority = EmbeddedArrays.GetDouble(1);
        }

        public ILayoutContext _buildAxisDefinition(ICoordinateSystemDefinition definition, IPlotDefinition plot, IAxis2 axis, IPlugin plugin)
        {
            // Only PlotDefinition2 plots get an axis definition; any other plot yields null.
            if (!(plot is PlotDefinition2))
                return null;
            // The coordinate system type picks the orientation, and ParallelAxisViewBuilder later
            // reads that orientation to choose the view class; an unknown type yields null.
            if (plot._getCoordinateSystemType() == "ActiveReports")
                return new ParallelAxisDefinition(definition, axis, GrapeCity.DataVisualization.Chart.Orientation.Vertical, null);
            if (plot._getCoordinateSystemType() == "Zhcn")
                return new ParallelAxisDefinition(definition, axis, GrapeCity.DataVisualization.Chart.Orientation.Horizontal, null);
            return null;
        }

        public string name
        {
            get { return nameValue; }
            private set { nameValue = value; }
        }

        public string type
        {
            get { return typeValue; }
            private set { typeValue = value; }
        }

        public double priority
        {
            get { return priorityValue; }
            private set { priorityValue = value; }
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Returns this builder for either of the two names it answers to and null for any
            // other.
            if (interfaceName == "Ishino" || interfaceName == "BuiltIn")
                return this;
            return null;
        }

        /// <summary>
        /// Shared instance; its name, type and priority are fixed by the constructor and the
        /// setters are private.
        /// </summary>
        public static readonly ParallelAxisBuilder _defaultBuilder = new ParallelAxisBuilder();
    }
}
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelAxisViewBuilder
       : IAxisViewBuilder, IInterfaceQueryable
    {
        public IAxisView buildAxisView(ICoordinateSystemView view, ILayoutContext definition)
        {
            if (!(view is CoordinateSystemView2))
                return null;
            CoordinateSystemView2 coordinateView = view as CoordinateSystemView2;
            // Vertical definitions get a CategoryAxisView and horizontal ones a ParallelAxisView;
            // any other orientation returns null.
            if (definition._orientation == GrapeCity.DataVisualization.Chart.Orientation.Vertical)
                return new CategoryAxisView(coordinateView, definition);
            if (definition._orientation == GrapeCity.DataVisualization.Chart.Orientation.Horizontal)
                return new ParallelAxisView(coordinateView, definition);
            return null;
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == "Gyopk")
                return this;
            return null;
        }
    }
}
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class LayoutElementBase
       : TitleElement3
    {
        private IRectangle rectangle;

        public LayoutElementBase(AxisView2 owner)
            : base(owner)
        {
            // Placeholder until the first _layout call supplies real bounds.
            rectangle = RectangleValue.ReadOnlyRect;
        }

        public override IRectangle _rectangle()
        {
            return rectangle;
        }
        protected override GrapeCity.DataVisualization.Options.TextOverflow GetDefaultOverflow()
        {
            return GrapeCity.DataVisualization.Options.TextOverflow.Ellipsis;
        }

        public override void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // The full bounds are stored before ArrangeLabels runs, so _rectangle reports the
            // whole area even when a subclass lays out the title in a smaller box.
            rectangle = bounds.clone();
            ArrangeLabels(renderer, bounds, context);
        }
        protected virtual void ArrangeLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base._layout(renderer, bounds, context);
        }
    }
}
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelAxisTitleLayout
       : LayoutElementBase
    {
        public ParallelAxisTitleLayout(AxisView2 owner)
            : base(owner)
        {
        }
        protected override GrapeCity.DataVisualization.Options.HAlign
            GetDefaultHAlign()
        {
            AxisDefinition definition = _owner._getCoordinateSystemView()._getDefinition() as AxisDefinition;
            // Left alignment is chosen only when a parallel axis option exists and its
            // titlePosition is nonzero; a missing option counts as zero and gives Right.
            if ((((definition._getParallelAxisOption() == null ? 0 : 1) != 0 ?
                definition._getParallelAxisOption().titlePosition :
                0) != 0))
                return GrapeCity.DataVisualization.Options.HAlign.Left;
            return GrapeCity.DataVisualization.Options.HAlign.Right;
        }
        protected override IRegion _getClipping()
        {
            ISize measuredSize;
            IRectangle bounds = _rectangle();
            measuredSize = _textView()._getMeasureInfo().Size;
            // When the measured text exceeds the stored rectangle by more than an embedded
            // tolerance in either direction, clipping falls back to that rectangle; otherwise the
            // base clipping is used.
            if (measuredSize.width - bounds.width > EmbeddedArrays.GetDouble(61) || measuredSize.height - bounds.height > EmbeddedArrays.GetDouble(61))
            {
                return RegionBuilder.defaultRegionBuilder.buildRectangleRegion(bounds.left, bounds.top, bounds.width, bounds.height);
            }
            else
            {
                return base._getClipping();
            }
        }
        protected override void ArrangeLabels(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // Height of the title text as already measured, used as the height of the box passed
            // to the base layout.
            double titleHeight = measureResult.Size.height;
            IAxisView owner = GetOwner();
            List<ChartSeries4> axes = new List<ChartSeries4>();
            ICoordinateSystemView view = owner._getCoordinateSystemView();
            double top;
            if (view is CoordinateSystemView2)
            {
                ((IAxisViewTraverser)(view as CoordinateSystemView2))._traverseAxisView<IHitItem>((IAxisView axisView, IHitItem item) =>
                {
                    if (axisView is ChartSeries4)
                    {
                        ArrayExtensions.Append(axes, new ChartSeries4[] { axisView as ChartSeries4 });
                    }
                }, null);
            }
            // The two end axes centre their title on the top edge of their own rectangle; every
            // other axis centres it vertically in the bounds.
            if (owner == ArrayExtensions.Get<ChartSeries4>(axes, 0) || owner == ArrayExtensions.Get<ChartSeries4>(axes, axes.Count - 1))
            {
                top = owner._rectangle().top - titleHeight / 2;
                if (top + titleHeight > bounds.bottom)
                {
                    // Moves the title up by its overshoot: with bounds from 0 to 100, a title 20
                    // high and an axis top of 95, top starts at 85, overshoots to 105 and is moved
                    // to 80.
                    top -= (top + titleHeight - bounds.bottom);
                }
                if (top < bounds.top)
                {
                    // Clamping to the top edge comes after the bottom correction, so when the
                    // title is taller than the bounds the top edge wins.
                    top = bounds.top;
                }
            }
            else
            {
                // Example: bounds top 0 and height 100 with a title 20 high give top = 40.
                top = bounds.top + (bounds.height - titleHeight) / 2;
            }
            // Only the vertical position and height change; the title keeps the full left edge and
            // width of the bounds.
            base.ArrangeLabels(renderer, GeometryFactory.buildRectangle(bounds.left, top, bounds.width, titleHeight), context);
        }
    }
}
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelAxisView
       : AxisLabelLayout<CoordinateSystemView2>, AxisView2, ILabelAxisView, IAxisView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IIdentifiableView, IDimensionApplier, IAxisModel,
       ITickBuilder, ILabelTraversal, ChartSeries4
    {
        /// <summary>
        /// Category attached to this axis through _setCategoryValue; null until it is set.
        /// </summary>
        private CategoryValue categoryValue;

        public ParallelAxisView(CoordinateSystemView2 view, ILayoutContext definition)
            : base(view, definition)
        {
            categoryValue = null;
        }
        public override IAxisSizeMeasure _measure(IChartRenderer renderer, ISize parentSize)
        {
            IAxisSizeMeasure sizes = default(IAxisSizeMeasure);
            ISize titleSize;
            ISize availableSize = GeometryFactory.buildSize(parentSize.width, parentSize.height);
            sizes = base._measure(renderer, parentSize);
            titleSize = MeasureTitle(renderer, availableSize);
            // The base title height is taken out of the lines size, and the title measured by
            // MeasureTitle is reported separately instead.
            ISize linesSize = GeometryFactory.buildSize(sizes._linesSize.width, sizes._linesSize.height - sizes._titleSize.height);
            return new ChartSizes(sizes._size, linesSize, sizes._lablesSize, sizes._labelSize, titleSize);
        }
        protected override ITitleView CreateTitleView()
        {
            return new ParallelAxisTitleLayout(this);
        }
        /// <summary>
        /// Tick labels, tick marks, grid lines and the unit label are all turned off by returning
        /// null from their factories.
        /// </summary>
        protected override ITreeLevelNode CreateTickLabel(string text, double value, List<ChartValue> values)
        {
            return null;
        }
        protected override IRotateLineHolder CreateTickMarks(double start, double end, IStyle2 style)
        {
            return null;
        }
        protected override IGridLineView CreateLabelView(double value, bool isMajor, IPoint2 start, IPoint2 end)
        {
            return null;
        }
        protected override IRotatedLabelView CreateUnitLabelView()
        {
            return null;
        }
        protected override IRectangle GetClipRectangle()
        {
            ITitleView titleView;
            IRectangle clipRectangle = base.GetClipRectangle();
            if (clipRectangle == null)
                return null;
            titleView = _titleView();
            if (titleView == null)
                return clipRectangle;
            // The clip area is widened to include the title so a title outside the axis area is
            // not clipped away.
            return RectangleHelper._unionOfRectangles(new IRectangle[] { clipRectangle, titleView._rectangle() });
        }
        public override System.Nullable<GrapeCity.DataVisualization.Options.AxisPosition> _labels()
        {
            System.Nullable<GrapeCity.DataVisualization.Options.AxisPosition> labels = base._labels();
            // Labels are reported as None only when the base says None; otherwise the position is
            // left unset.
            if (labels == GrapeCity.DataVisualization.Options.AxisPosition.None)
                return GrapeCity.DataVisualization.Options.AxisPosition.None;
            return null;
        }
        public override GrapeCity.DataVisualization.Options.AxisPosition _position()
        {
            if (base._position() == GrapeCity.DataVisualization.Options.AxisPosition.None)
                return GrapeCity.DataVisualization.Options.AxisPosition.None;
            // Any position other than None is reduced to Near.
            return GrapeCity.DataVisualization.Options.AxisPosition.Near;
        }
        protected override System.Nullable<double> GetLabelAngle()
        {
            return null;
        }
        public override bool _isVisible()
        {
            ITitleView titleView;
            IRectangle bounds = _rectangle();
            // An axis with an empty rectangle is still shown when it has a title with a non-empty
            // rectangle; only when both are empty is it hidden outright.
            if (bounds.width == 0 || bounds.height == 0)
            {
                titleView = _titleView();
                if (titleView == null || titleView._rectangle().width == 0 ||
                    titleView._rectangle().height == 0)
                {
                    return false;
                }
            }
            return base._isVisible();
        }
        public IRectangle _getAxisLineRectangle()
        {
            // The axis line area is the rectangle of the label layout, not this view's own
            // rectangle.
            return labelLayout._rectangle();
        }
        public CategoryValue _getCategoryValue()
        {
            return categoryValue;
        }
        public void _setCategoryValue(CategoryValue value)
        {
            categoryValue = value;
        }
    }
}
