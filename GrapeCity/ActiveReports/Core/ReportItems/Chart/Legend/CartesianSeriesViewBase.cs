/*
 * Builds and manages the series views for one cartesian or polar series group inside a plot view.
 * Series views are created lazily from the group's filtered series data and cached. Most settings,
 * such as the definition, axis swap, axis mode, offsets, center and stacking flags, are read from
 * the owning plot view. _attachCoordinateSystem must run first: it picks the horizontal and
 * vertical axis views and feeds them the group's dimensions. _initAxis, layout, clipping and
 * data-to-pixel mapping then rely on those axis fields, and ApplyDomainPadding dereferences the x
 * axis view without a null check.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// Super base view for cartesian series views.
    internal abstract class CartesianSeriesViewBase<TDefinition, TOwner> : ChartElementBase2<TOwner>, IView, IInterfaceQueryable,
        CartesianGroupView, ISelectableView, ISwapAxesProvider, IAxisModeProvider, IDefinitionProvider<TDefinition>
        where TDefinition : SeriesDefinition where TOwner : CartesianPlotView3, IDefinitionProvider<TDefinition>
    {
        /// Cache cartesian series views per <see cref="CartesianSeriesViewBase{TDefinition, TOwner}"/> instance for each single rendering.
        private List<ICartesianSeriesView> _cartesianSeriesViews;

        /// Horizontal axis view for this coordinate system.
        protected IAxisView HorizontalAxis;

        /// Vertical axis view for this coordinate system.
        protected IAxisView VerticalAxis;

        /// Cartesian series group data model.
        protected readonly CartesianGroupData DataModel;

        /// Creates the series view for a series model.
        protected abstract ICartesianSeriesView CreateSeriesView(SeriesData seriesData, int index);

        /// Constructor: build from owner view
        public CartesianSeriesViewBase(TOwner owner, CartesianGroupData groupDataModel) : base(owner)
        {
            // The group data is fixed for the lifetime of the view; the series views and axes
            // derived below all come from it.
            DataModel = groupDataModel;
        }

        public TDefinition _getDefinition()
        {
            // The definition, swap flag and axis mode all come from the owner, so every group
            // under one plot view shares them.
            return _owner._getDefinition();
        }

        public bool _getSwapAxes()
        {
            return _owner._getSwapAxes();
        }

        public AxisMode _getAxisMode()
        {
            return _owner._getAxisMode();
        }

        /// Computes and cache cartesian series views.
        protected List<ICartesianSeriesView> GetSeriesViews()
        {
            // The list is built only on the first call; later calls return the same list even if
            // the group's filtered series change afterwards.
            if (_cartesianSeriesViews == null)
            {
                // Create an series view from each series model.
                _cartesianSeriesViews = new List<ICartesianSeriesView>();
                foreach (var seriesModel in DataModel._getCartesianFilteredSeriesListData())
                {
                    // The index passed is the number of views already created, not the position in
                    // the data list. If the first series yields null, the second series gets index
                    // 0, so indices stay contiguous over created views.
                    var seriesView = CreateSeriesView(seriesModel, _cartesianSeriesViews.Count);
                    // A null view from CreateSeriesView drops that series from layout, clipping,
                    // selection and traversal.
                    if (seriesView != null)
                        ArrayExtensions.Append(_cartesianSeriesViews, new[] { seriesView });
                }
            }
            // Return the cache.
            return _cartesianSeriesViews;
        }

        /// <summary>
        /// Null until _attachCoordinateSystem has found an axis with horizontal orientation.
        /// </summary>
        public IAxisView _horizontalAxisView()
        {
            return HorizontalAxis;
        }

        public IAxisView _verticalAxisView()
        {
            return VerticalAxis;
        }

        public IAxisView _xAxisView()
        {
            // With swapped axes the x data values are drawn along the vertical axis view, so the
            // roles of the two views are exchanged.
            return _getSwapAxes() ? _verticalAxisView() : _horizontalAxisView();
        }

        public IAxisView _yAxisView()
        {
            return _getSwapAxes() ? _horizontalAxisView() : _verticalAxisView();
        }

        public double? _getXOffset()
        {
            return _owner._getXOffset();
        }

        public double? _getYOffset()
        {
            return _owner._getYOffset();
        }

        public bool _reversed()
        {
            return _owner._reversed();
        }

        public double CenterX()
        {
            return _owner._cx();
        }

        public double CenterY()
        {
            return _owner._cy();
        }

        public bool _isPercentage()
        {
            return _owner._isPercentage();
        }

        public bool _isStack()
        {
            return _owner._isStack();
        }

        //Utility: compute and maintain xAxisView and yAxisView
        public virtual void _attachCoordinateSystem(List<IAxis2> cellAreaPaths)
        {
            // The coordinate system is looked up by this group's definition. When it is missing or
            // not cartesian, the method does nothing and the axis fields keep their previous
            // values.
            var coordinateSystemView =
                _owner._getLayoutView()._coordinateSystemView(_getDefinition().coordinateSystemDefinition);
            if (coordinateSystemView != null && coordinateSystemView is ICartesianCoordinateSystemView)
            {
                var polarView = (coordinateSystemView as ICartesianCoordinateSystemView);

                // Each path is found by its type; a missing domain or range path aborts with an
                // exception before any axis field changes.
                var domainAxisPath = HashHelper._find<IAxis2>(cellAreaPaths, (path) => path.type == wj.DomainAxis);
                var rangeAxisPath = HashHelper._find<IAxis2>(cellAreaPaths, (path) => path.type == wj.RangeAxis);
                if (domainAxisPath == null)
                {
                    throw new ChartException2(ErrorCode._PLOT_AREA_NO_DOMAIN_AXIS_FOUND, Array.Empty<object>());
                }
                if (rangeAxisPath == null)
                {
                    throw new ChartException2(ErrorCode._PLOT_AREA_NO_DOMAIN_AXIS_FOUND, Array.Empty<object>());
                }

                var chart = _getDefinition();
                bool? isForwardDirection;
                // Only mirror groups pass a direction to the axis attachment; other groups pass
                // null.
                if (DataModel is IMirrorGroup == false)
                {
                    isForwardDirection = null;
                }
                else
                {
                    isForwardDirection =
                        (DataModel as IMirrorGroup)._isForwardDirection();
                }

                // Determine axis view for axisX.
                var axisXView =
                    polarView._attachAxisView(domainAxisPath, (IPlotDefinition) chart, isForwardDirection);
                // Determine axis view for axisY.
                var axisYView =
                    polarView._attachAxisView(rangeAxisPath, (IPlotDefinition) chart, isForwardDirection);
                // Determine horizontal axis and vertical one.
                if (axisXView != null)
                {
                    // Axis views are assigned by their own orientation, not by being x or y. If
                    // both report the same orientation, the y view wins because it is assigned
                    // second. A view with neither orientation is not assigned.
                    if (axisXView._getDefinition()._orientation == ChartAxisOrientation.Horizontal)
                    {
                        HorizontalAxis = axisXView;
                    }
                    else if (axisXView._getDefinition()._orientation == ChartAxisOrientation.Vertical)
                    {
                        VerticalAxis = axisXView;
                    }
                }

                if (axisYView != null)
                {
                    if (axisYView._getDefinition()._orientation == ChartAxisOrientation.Horizontal)
                    {
                        HorizontalAxis = axisYView;
                    }
                    else if (axisYView._getDefinition()._orientation == ChartAxisOrientation.Vertical)
                    {
                        VerticalAxis = axisYView;
                    }
                }

                // Apply dimension.
                var swapped = _getSwapAxes();
                // Under swap the horizontal axis shows y data, so it receives the y dimension and
                // the vertical axis the x dimension.
                var dimensionX = swapped ? DataModel.GetYAxis() : DataModel.GetXAxis();
                var dimensionY = swapped ? DataModel.GetXAxis() : DataModel.GetYAxis();
                if (HorizontalAxis != null)
                {
                    IMirrorGroup cartesianGroupDataModel;
                    // In cartesian mode a mirror group applies its own dimension, sets the
                    // direction, then applies the mirror group's dimension to the same horizontal
                    // axis view, in that order.
                    if (DataModel is IMirrorGroup &&
                        _getAxisMode() == AxisMode.Cartesian && (cartesianGroupDataModel =
                                                                  DataModel as IMirrorGroup) != null)
                    {
                        IDimension dimension = !swapped ? cartesianGroupDataModel._mirrorGroup.GetXAxis() : cartesianGroupDataModel._mirrorGroup.GetYAxis();
                        var axisView = HorizontalAxis;
                        axisView._applyDimension(dimensionX);
                        axisView._setIsForwardDirection(cartesianGroupDataModel._isForwardDirection());
                        axisView._applyDimension(dimension);
                    }
                    else
                    {
                        HorizontalAxis._applyDimension(dimensionX);
                    }
                }

                if (VerticalAxis != null)
                {
                    IMirrorGroup cartesianGroupDataModel;
                    // The vertical axis gets the mirror treatment only outside cartesian mode and
                    // only when the axes are not swapped. In every other case it receives just
                    // this group's dimension.
                    if (DataModel is IMirrorGroup && _getAxisMode() != AxisMode.Cartesian && !swapped &&
                        (cartesianGroupDataModel = DataModel as IMirrorGroup) != null)
                    {
                        IDimension dimension = !swapped ? cartesianGroupDataModel._mirrorGroup.GetYAxis() : cartesianGroupDataModel._mirrorGroup.GetXAxis();
                        var axisView = VerticalAxis;
                        axisView._applyDimension(dimensionY);
                        axisView._setIsForwardDirection(cartesianGroupDataModel._isForwardDirection());
                        axisView._applyDimension(dimension);
                    }
                    else
                    {
                        VerticalAxis._applyDimension(dimensionY);
                    }
                }
            }
        }

        public YRange _getYScaleValue(IPointView pointView)
        {
            // A point with no display value yields an empty range with both ends null.
            var displayValue = pointView._getDisplayValue();
            if (displayValue == null)
            {
                return new YRange(null, null);
            }
            // The range runs from the display value's previous value to its current value.
            var previous = displayValue.previous;
            var next = displayValue.value;
            return new YRange(previous, next);
        }

        public double? _getXScaleValue(IPointView pointView)
        {
            var xAxisView = _xAxisView();
            // The x scale decides how a point's x value is turned into a scale value. Without an x
            // axis view the scale is null and the point's index is used.
            var scaleModel = (xAxisView != null ? xAxisView._scaleModel._scale : null);
            if (scaleModel is ILinearScaleValue || scaleModel is ILogarithmicScaleValue)
            {
                var numberValue = pointView._getXValue();
                // On linear or logarithmic scales the raw x value is used only when its type check
                // passes. Otherwise control falls through to the index.
                if (NumberUtil.TypeOf(numberValue) == ResourceStrings.LookupString("", 62349))
                {
                    return (double?) numberValue;
                }
            } else if (scaleModel is IDateScale)
            {
                var xValue = pointView._getXValue();
                if (xValue != null)
                {
                    // On a date scale only script date values are converted through the scale
                    // model; other values fall back to the index.
                    if (xValue.Value is ScriptDate)
                    {
                        return xAxisView._scaleModel._getActualValue(xValue.valueOf());
                    }
                }
            }
            // Category scales and unmatched values map a point to its index.
            return pointView._getXValueIndex();
        }

        public void _layout(IChartRenderer renderer, IRectangle availableRect, IRenderContext style)
        {
            LayoutInternal(renderer, availableRect, style);
        }

        protected void LayoutInternal(IChartRenderer renderer, IRectangle availableRect, IRenderContext style)
        {
            LayoutSeriesViews(renderer, availableRect, style);
        }

        protected virtual void LayoutSeriesViews(IChartRenderer renderer, IRectangle availableRect, IRenderContext style)
        {
            // Series views are registered in the owner's visual list so the owner can render them.
            // The indexOf check keeps repeated layouts from adding the same view twice.
            var seriesViews = _owner._visualViews;
            foreach (var view in GetSeriesViews())
            {
                if (ArrayExtensions.indexOf<IRenderable>(seriesViews, view) < 0)
                {
                    ArrayExtensions.Append(seriesViews, new IRenderable[] { view });
                }

                // Every series view is laid out in the same available rectangle.
                view._layout(renderer, availableRect, style);
            }
        }

        public void _initAxis()
        {
            var axisViewH = _horizontalAxisView();
            var axisViewV = _verticalAxisView();
            // Only a polar horizontal axis is told about the vertical one, so it can recompute how
            // the two are linked.
            if (axisViewH is IPolarAxisView)
            {
                // Feed the polar axis view with the other one, which will recompute the linking relationship.
                (axisViewH as IPolarAxisView)._setOtherAxisView(axisViewV);
            }

            var axisViewC = _xAxisView();
            var axisViewY = _yAxisView();
            // Initialize the polar axes by the owner settings
            if (_getAxisMode() == AxisMode.Radial || _getAxisMode() == AxisMode.Polygonal)
            {
                // In radial and polygonal modes both axis views must implement IRadialAxisView, or
                // these casts throw.
                var circleAxisView = (IRadialAxisView) axisViewC;
                circleAxisView._setStartAngleDegree(_owner._startAngle());
                circleAxisView._innerRadius = _owner._innerRadius();
                // The owner's sweep is in degrees and is stored in radians: 360 becomes 2π, about
                // 6.283. The start angle is passed in degrees.
                circleAxisView._sweep = _owner._sweep() * Math.PI / 180;

                var radiusAxisView = (IRadialAxisView) axisViewY;
                radiusAxisView._setStartAngleDegree(_owner._startAngle());
                radiusAxisView._sweep = _owner._sweep() * Math.PI / 180;
                radiusAxisView._innerRadius = _owner._innerRadius();
            }

            // Apply the owner's domain padding
            ApplyDomainPadding();
            // A missing axis view gives null bounds, which leave that side unclipped.
            double? axisCXMax = axisViewC?._scaleModel._maximum;
            double? axisCXMin = axisViewC?._scaleModel._minimum;
            double? axisCYMax = axisViewY?._scaleModel._maximum;
            double? axisCYMin = axisViewY?._scaleModel._minimum;
            _clippingPointViews(axisCXMin, axisCXMax, axisCYMin, axisCYMax);
        }

        protected void ApplyDomainPadding()
        {
            var xAxisView = _xAxisView();
            // Padding holds two entries, index 0 for the minimum side and index 1 for the maximum
            // side.
            var domainPadding = xAxisView._scaleModel._getDomainPadding();
            // The owner's padding can only raise an entry, never lower it. With [0.5, 0.5] and an
            // owner minimum padding of 1, the result is [1, 0.5].
            if (domainPadding != null && _owner._xMinPadding() > ArrayExtensions.Get(domainPadding, 0))
            {
                ArrayExtensions.Set(domainPadding, 0, _owner._xMinPadding());
            }

            if (domainPadding != null && _owner._xMaxPadding() > ArrayExtensions.Get(domainPadding, 1))
            {
                ArrayExtensions.Set(domainPadding, 1, _owner._xMaxPadding());
            }

            // The padding is written back only when the scale model returned one.
            if (domainPadding != null)
            {
                xAxisView._scaleModel._setDomainPadding(domainPadding);
            }
        }

        /// Applies clipping to this transform.
        public void _clippingPointViews(double? cxMin, double? cxMax, double? cyMin, double? cyMax)
        {
            // Apply clipping to each point view.
            foreach (var seriesView in GetSeriesViews())
            {
                foreach (var pointView in seriesView._getCartesianPointViews())
                {
                    // The flag is reset first so a point clipped in an earlier pass is not left
                    // marked after the bounds change.
                    __clearOutOfRange(pointView);
                    // Compute cx value.
                    var cxValue = _getXScaleValue(pointView);
                    // Detects whether this cxValue is out of range.
                    if (cxValue.HasValue && !NumberUtil.isNaN(cxValue) &&
                        (cxMax.HasValue && cxValue.Value > cxMax.Value ||
                         cxMin.HasValue && cxValue.Value < cxMin.Value))
                    {
                        pointView.valueIsOutOfAxesRange = true;
                        // A point already out of range on x skips the y check.
                        continue;
                    }

                    // Compute points for drawing.
                    pointView.valueIsOutOfAxesRange = __outOfRange(pointView._getYValues(true), cyMin, cyMax);
                }
            }
        }

        /// Whether at least one value of this array lies outside the range.
        private bool __outOfRange(List<double?> values, double? cyMin, double? cyMax)
        {
            // Null entries are ignored, and an empty list counts as in range. With bounds 0 to
            // 100, the values [null, 50, 120] return true at 120.
            foreach (var value in values)
            {
                if (value == null)
                {
                    continue;
                }

                var cyValue = value.Value;
                if (cyMax.HasValue && cyValue > cyMax.Value)
                {
                    return true;
                }

                if (cyMin.HasValue && cyValue < cyMin.Value)
                {
                    return true;
                }
            }

            return false;
        }

        /// Set out of range to false.
        private void __clearOutOfRange(IPointView pointView)
        {
            pointView.valueIsOutOfAxesRange = false;
        }

        public CartesianGroupData _getCartesianGroupDataModel()
        {
            return DataModel;
        }

        public CartesianPlotView3 _getCartesianPlotView()
        {
            // TOwner is constrained to CartesianPlotView3, so this cast cannot fail.
            return (CartesianPlotView3)_owner;
        }

        public int _getCartesianSeriesViewCount()
        {
            // Calling this builds the series view cache if it does not exist yet.
            return GetSeriesViews().Count;
        }

        public void _traverseCartesianSeriesView<TContext>(Handler2<ICartesianSeriesView, TContext> callee, TContext context)
            where TContext : IHitItem
        {
            // The cached series views are walked in list order with the given callback and hit
            // context.
            TraverseHelpers._traverseArrayWithTraverseContext<ICartesianSeriesView, ICartesianSeriesView, TContext>(callee, GetSeriesViews(),
                                                 context, false);
        }

        /// determine whether this container contains any single series view with an honest selection
        public bool _hasSelection()
        {
            // The loop stops at the first series view with a selection; an empty group returns
            // false.
            foreach (var seriesView in GetSeriesViews())
            {
                if (seriesView._hasSelection())
                {
                    return true;
                }
            }
            return false;
        }

        public List<ICartesianSeriesView> _getCartesianSeriesViews()
        {
            return ArrayExtensions.asArray(GetSeriesViews());
        }

        public IPoint2 _getDataPointAxisValue(double? xValue, double? yValue)
        {
            // Either value missing yields no point.
            if (xValue == null || yValue == null)
            {
                return null;
            }
            var swapped = _getSwapAxes();
            //
            var xAxisView = _xAxisView();
            var yAxisView = _yAxisView();
            //
            var cx = xAxisView._scaleModel._value(xValue);
            var cy = yAxisView._scaleModel._value(yValue);
            // Return an empty result if any of both is missing or a NaN.
            if (cx == null || NumberUtil.isNaN(cx) || cy == null || NumberUtil.isNaN(cy))
            {
                return null;
            }

            // Both values are non-null here, so the default of 0 is never used.
            var nativeCX = HashHelper._toNonNullNumber(cx, 0);
            var nativeCY = HashHelper._toNonNullNumber(cy, 0);
            // Scaling happens per data axis, and the swap then puts the x data coordinate on the
            // vertical screen coordinate.
            if (swapped)
            {
                double tmp = nativeCX;
                nativeCX = nativeCY;
                nativeCY = tmp;
            }
            // In case of polar graphs

            if (_getAxisMode() == AxisMode.Radial || _getAxisMode() == AxisMode.Polygonal)
            {
                // In polar modes nativeCX is the radius and nativeCY the angle in radians,
                // measured from the owner's center. A radius of 10 at angle 0 with center (50, 50)
                // gives the point (60, 50).
                var x = Math.Cos(nativeCY) * nativeCX + CenterX();
                var y = Math.Sin(nativeCY) * nativeCX + CenterY();
                return GeometryFactory.buildPoint(x,y);
            }

            // In cartesian mode the scaled values are used directly as screen coordinates.
            return GeometryFactory.buildPoint(nativeCX, nativeCY);
        }

        public IHitTestResult _hitTest(IPoint2 cursor, int extent, IPredicate<IHitTestResult> callee)
        {
            return null;
        }
    }
}
