/*
 * Draws a shaded band between two values across a cartesian plot and supplies the overlay pieces
 * around it. ReferenceBandOverlay orders the option's start and end into bounds when it is
 * constructed, resolves a fill color in _initializeStyle, and in _buildOverlayItemViews adds one
 * item view per group view, picking a polar sector, polar area or rectangular grid view by axis
 * mode. ReferenceBandGridView reads those bounds back through its owner, turns them into a
 * four-corner polygon in LayoutCore and draws it in RenderCore, so layout must run before render
 * for anything to appear. OverlayPlugin2 builds reference-line overlay definitions for bar, line,
 * scatter and area plots, and OverlayRangeCalculator3 folds reference-line values into a range on
 * one axis.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Rectangular view of a band for one group view; T2 is the owning overlay, which supplies the
    /// start and end values and the option that names the axis the band is measured on.
    /// </summary>
    class ReferenceBandGridView<T0, T1, T2> : SeriesStyleBase<T0, T1, T2> where T0 : IAxisItem where T1 : IOverlayDefinition where T2 : IHasStartAndEnd, IDefinitionProvider<T1>, IDataSource<T0>
    {
        /// <summary>
        /// Polygon built by LayoutCore; it stays null until a layout has run, and an early return
        /// on NaN bounds leaves any polygon from an earlier layout in place.
        /// </summary>
        private IPolylineShape _canvasPolygon;

        public ReferenceBandGridView(T2 owner, GroupView groupView) : base(owner, groupView) 
        {
        }

        /// <summary>
        /// Maps the band's data bounds to plot coordinates on the value axis and spans the full
        /// value range of the other axis. An X band on an unswapped chart, or a non-X band on a
        /// swapped chart, becomes a vertical strip between startX and endX. The other two cases
        /// become a horizontal strip between startY and endY.
        /// </summary>
        protected override void LayoutCore(IChartRenderer renderer, IRenderContext context)
        {
            double startValue = _owner._start();
            double endValue = _owner.End();

            // NaN bounds mean there is nothing to place, so no polygon is rebuilt.
            if (double.IsNaN(startValue) || double.IsNaN(endValue))
            {
                return;
            }

            var pointsX = new List<double>();
            var pointsY = new List<double>();
            CartesianGroupView cGroupView = groupView._getCartesianGroupView();
            T0 currentOption = GetOption();
            IAxisView docX = cGroupView._horizontalAxisView();
            IAxisView docY = cGroupView._verticalAxisView();

            if (currentOption.axis == AxisType.X)
            {
                if (IsSwapped())
                {
                    var startY = docY._scaleModel._value(startValue);
                    var endY = docY._scaleModel._value(endValue);
                    // The cross axis uses its whole value range, so the strip reaches from one
                    // edge of the plot to the other.
                    IMinMax valueRanges = docX._scaleModel._scale._valueRange();
                    var leftX = docX._scaleModel._value(valueRanges.Minimum);
                    var rightX = docX._scaleModel._value(valueRanges.Maximum);

                    // If any of the four mapped values is missing, no points are added and the
                    // polygon below is built from empty lists.
                    if (startY.HasValue && endY.HasValue && leftX.HasValue && rightX.HasValue)
                    {
                        // Corners go left-start, right-start, right-end, left-end, tracing the
                        // rectangle's outline in order.
                        pointsX.Add(leftX.Value);
                        pointsY.Add(startY.Value);
                        pointsX.Add(rightX.Value);
                        pointsY.Add(startY.Value);
                        pointsX.Add(rightX.Value);
                        pointsY.Add(endY.Value);
                        pointsX.Add(leftX.Value);
                        pointsY.Add(endY.Value);
                    }
                }
                else
                {
                    var startX = docX._scaleModel._value(startValue);
                    var endX = docX._scaleModel._value(endValue);
                    IMinMax valueRanges = docY._scaleModel._scale._valueRange();
                    var topY = docY._scaleModel._value(valueRanges.Minimum);
                    var bottomY = docY._scaleModel._value(valueRanges.Maximum);

                    if (startX.HasValue && endX.HasValue && topY.HasValue && bottomY.HasValue)
                    {
                        // Corners run start-top, start-bottom, end-bottom, end-top; topY comes
                        // from the range minimum and bottomY from the maximum.
                        pointsX.Add(startX.Value);
                        pointsY.Add(topY.Value);
                        pointsX.Add(startX.Value);
                        pointsY.Add(bottomY.Value);
                        pointsX.Add(endX.Value);
                        pointsY.Add(bottomY.Value);
                        pointsX.Add(endX.Value);
                        pointsY.Add(topY.Value);
                    }
                }
            }
            else if (IsSwapped())
            {
                // Same vertical strip as the unswapped X case: with swapped axes, a band on the
                // other option axis lands on the horizontal screen axis.
                var startX = docX._scaleModel._value(startValue);
                var endX = docX._scaleModel._value(endValue);
                IMinMax valueRanges = docY._scaleModel._scale._valueRange();
                var topY = docY._scaleModel._value(valueRanges.Minimum);
                var bottomY = docY._scaleModel._value(valueRanges.Maximum);

                if (startX.HasValue && endX.HasValue && topY.HasValue && bottomY.HasValue)
                {
                    pointsX.Add(startX.Value);
                    pointsY.Add(topY.Value);
                    pointsX.Add(startX.Value);
                    pointsY.Add(bottomY.Value);
                    pointsX.Add(endX.Value);
                    pointsY.Add(bottomY.Value);
                    pointsX.Add(endX.Value);
                    pointsY.Add(topY.Value);
                }
            }
            else
            {
                // Same horizontal strip as the swapped X case.
                var startY = docY._scaleModel._value(startValue);
                var endY = docY._scaleModel._value(endValue);
                IMinMax valueRanges = docX._scaleModel._scale._valueRange();
                var leftX = docX._scaleModel._value(valueRanges.Minimum);
                var rightX = docX._scaleModel._value(valueRanges.Maximum);

                if (startY.HasValue && endY.HasValue && leftX.HasValue && rightX.HasValue)
                {
                    pointsX.Add(leftX.Value);
                    pointsY.Add(startY.Value);
                    pointsX.Add(rightX.Value);
                    pointsY.Add(startY.Value);
                    pointsX.Add(rightX.Value);
                    pointsY.Add(endY.Value);
                    pointsX.Add(leftX.Value);
                    pointsY.Add(endY.Value);
                }
            }

            // The polygon is replaced on every layout that gets past the NaN check, even when the
            // point lists are empty.
            _canvasPolygon = new PolygonShape(pointsX, pointsY, BuildStyle(), null, null);
        }

        protected override void RenderCore(IChartRenderer renderer, IRenderContext context)
        {
            // Skips drawing when no layout has produced a polygon.
            if (_canvasPolygon == null)
            {
                return;
            }

            _canvasPolygon.Draw(renderer);
        }
    }

    /// <summary>
    /// Overlay model for a reference band on a cartesian plot view; its item views use it as the
    /// owner they query for start, end and fill color.
    /// </summary>
    class ReferenceBandOverlay<T0, T1, T2> : PlotViewBase<T0, T1, T2>, IOverlayView, IOverlayItemView, IView, IInterfaceQueryable, IPlotAddition, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, IHasStartAndEnd, IOverlayCollectionModel, IOverlayOptionModel, IRangePolicyProvider where T0 : CartesianPlotView3 where T1 : IAxisItem where T2 : IOverlayDefinition, IDataSource<T1>
    {
        private IColor _fillColorOption;
        /// <summary>
        /// Lower and upper band bounds, fixed at construction so the views never see a start
        /// greater than the end.
        /// </summary>
        private readonly double _startValue;
        private readonly double _endValue;

        public ReferenceBandOverlay(T0 plotView, T2 overlayDefinition) : base(plotView, overlayDefinition)
        {
            T1 option = _getOption();
            // Ordering by min and max lets option.start exceed option.end; for example, start 80
            // and end 20 give _startValue 20 and _endValue 80.
            double min = MathHelper.min(new double?[] { option.start, option.end });
            double max = MathHelper.max(new double?[] { option.start, option.end });
            _startValue = min;
            _endValue = max;
        }

        public IAxisItem _getReferenceBandOverlayOption()
        {
            return (IAxisItem)_getOption();
        }

        public double _start()
        {
            return _startValue;
        }

        public double End()
        {
            return _endValue;
        }

        /// <summary>
        /// Set only by _initializeStyle; until that runs it returns null.
        /// </summary>
        public IColor _fillColor()
        {
            return _fillColorOption;
        }

        /// <summary>
        /// An explicit style fill wins; without a style or without a fill, the overlay falls back
        /// to the color from _getColor.
        /// </summary>
        public override void _initializeStyle()
        {
            T1 Option = _getOption();

            if (Option.style != null)
            {
                if (Option.style.fill != null)
                {
                    _fillColorOption = ChartStyleConverter._colorFromOption(Option.style.fill);

                    return;
                }
            }

            _fillColorOption = _getColor();
        }

        public override void _buildOverlayItemViews()
        {
            AxisMode axisModeValue;
            ReferenceBandViewBase referenceBandModelView;
            base._buildOverlayItemViews();
            // A CartesianPlotView2 owner keeps only the views the base built, and no band views
            // are added.
            if ((object)_owner is CartesianPlotView2)
            {
                return;
            }

            foreach (GroupView groupView in _getGroupViews())
            {
                T0 owner = _owner;
                axisModeValue = owner._getAxisMode();
                // One band view per group view, so each group draws its own copy of the band.
                referenceBandModelView = _createModelView(axisModeValue, groupView);
                _itemViews().Add(referenceBandModelView);
            }
        }

        /// <summary>
        /// Polygonal axis mode gives a sector series, Radial gives an area series, and every other
        /// mode gives the rectangular grid view.
        /// </summary>
        private ReferenceBandViewBase _createModelView(AxisMode axisModeValue, GroupView groupView)
        {
            if (axisModeValue == AxisMode.Polygonal)
            {
                return new PolarSectorSeries<T1, T2, ReferenceBandOverlay<T0, T1, T2>>(this, groupView);
            }

            if (axisModeValue == AxisMode.Radial)
            {
                return new PolarAreaSeries<T1, T2, ReferenceBandOverlay<T0, T1, T2>>(this, groupView);
            }

            return new ReferenceBandGridView<T1, T2, ReferenceBandOverlay<T0, T1, T2>>(this, groupView);
        }

        public override void useData()
        {
        }

        public List<IOverlayItemModel> overlayItems
        {
            get
            {
                // Maps each item view to its overlay item model every time the property is read.
                return ArrayExtensions.Map(ArrayExtensions.slice(_itemViews()), x => x._toOverlayItemModel());
            }
        }

        public IRangeCalculator buildRangePolicy()
        {
            return new ReferenceBandRangeProvider(this);
        }

        public override IInterfaceQueryable queryInterface(string key)
        {
            // Answers the band's own interface key with itself; any other key goes to the base
            // class.
            if (key == "__IReferenceBandOverlay")
            {
                return this;
            }

            return base.queryInterface(key);
        }

    }

    /// <summary>
    /// Plugin entry that turns series options into cartesian reference-line overlay definitions.
    /// </summary>
    class OverlayPlugin2 : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Shared instance; the constructor sets fixed metadata, so every instance reports the same
        /// name, type and priority.
        /// </summary>
        public static readonly OverlayPlugin2 _defaultPlugin = new OverlayPlugin2();

        public OverlayPlugin2()
        {
            name = "ReferenceBandOverlay";
            type = "ReferenceBandOverlay";
            priority = 0.0;
        }

        public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition plotDefinition, IChartOption series, IPlugin plugin)
        {
            // Only bar, line, scatter and area cartesian plots get an overlay; every other plot,
            // and any series that matches neither check below, yields null.
            if (PlotDefinitionChecks._isBarCartesianPlotDefinition(plotDefinition) || PlotDefinitionChecks._isLineCartesianPlotDefinition(plotDefinition) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(plotDefinition) || PlotDefinitionChecks._isAreaCartesianPlotDefinition(plotDefinition))
            {
                // A series that already is an IReferenceLine is passed on as it is.
                if (series is IReferenceLine)
                {
                    return new CartesianReferenceLineOverlay(plotDefinition, series as IReferenceLine);
                }

                if (series is IStyled)
                {
                    IStyled styled = series as IStyled;

                    // A styled series qualifies only when its type equals the looked-up resource
                    // string. Its raw option is then wrapped in a ReferenceLineOption together
                    // with the strict mode flag, which stays null when the series does not carry
                    // one.
                    if (styled.type == ResourceStrings.LookupString("", 62192))
                    {
                        bool? strictMode = null;

                        if (styled is IStrictModeOption)
                        {
                            strictMode = ((IStrictModeOption)styled)._strictMode;
                        }

                        return new CartesianReferenceLineOverlay(plotDefinition, new ReferenceLineOption(series.option(), strictMode));
                    }
                }
            }

            return null;
        }

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        /// <summary>
        /// Answers as both the overlay plugin and the general plugin interface; any other key
        /// yields null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string t)
        {
            if (t == "IPlotDefinitionOverlayPlugin")
            {
                return this;
            }

            if (t == "IPlugin")
            {
                return this;
            }

            return null;
        }
    }

    /// <summary>
    /// Computes the overlay's extent along the single axis named by its reference-line option, from
    /// the values of its item views.
    /// </summary>
    class OverlayRangeCalculator3 : IRangeCalculator
    {
        private readonly IOverlayOwner _overlay;

        /// <summary>
        /// Values outside the given axis limits are skipped; a null limit or a null value turns
        /// that check off. The kept values' min and max go into minX/maxX for an X option, and
        /// otherwise into minY/maxY, leaving the other pair unset. For example, values 5, 12 and 30
        /// with minAxisY 10 on a Y option give minY 12 and maxY 30.
        /// </summary>
        public IRange2D getOverlayRange(double? minAxisX = null, double? maxAxisX = null, double? minAxisY = null, double? maxAxisY = null)
        {
            double? xMax = null, xMin = null;
            var overlayRange = new AxisBounds();
            List<ItemView> itemViews = _overlay._itemViews();
            bool isAxisXin = _overlay._getReferenceLineOverlayOption().axis == AxisType.X;

            foreach (ItemView itemView in itemViews)
            {
                var value = (itemView as CartesianReferenceLineOverlayHost)._value();

                if (isAxisXin)
                {
                    if (value != null && minAxisX != null && value < minAxisX)
                    {
                        continue;
                    }

                    if (value != null && maxAxisX != null && value > maxAxisX)
                    {
                        continue;
                    }
                }

                if (!isAxisXin)
                {
                    if (value != null && minAxisY != null && value < minAxisY)
                    {
                        continue;
                    }

                    if (value != null && maxAxisY != null && value > maxAxisY)
                    {
                        continue;
                    }
                }

                // xMax and xMin hold the running extremes for whichever axis applies. While xMax
                // is still null, the next kept value seeds both, and later values widen them.
                if (xMax != null)
                {
                    xMax = MathHelper.max(new double?[] { xMax, value });
                    xMin = MathHelper.min(new double?[] { xMin, value });
                }
                else
                {
                    xMax = value;
                    xMin = value;
                }
            }
            
            if (isAxisXin)
            {
                overlayRange.maxX = xMax;
                overlayRange.minX = xMin;
            }
            else
            {
                overlayRange.maxY = xMax;
                overlayRange.minY = xMin;
            }

            return overlayRange;
        }

        public OverlayRangeCalculator3(IOverlayOwner overlay)
        {
            _overlay = overlay;
        }
    }
}
