/*
 * Lays out a Cartesian coordinate system inside a chart area. The padding option is turned into
 * pixel insets, and the inset rectangle becomes the plot area. The scale range of every axis is
 * set to that area, and then each axis view is measured and placed along its side. One LabelBounds
 * instance carries the insets through all axis calls and is reduced in place as axes take space on
 * the top, bottom, left or right. Render-context rectangles are set only while each axis lays
 * itself out. A second class is a plugin that returns a PolarLayout for matching views that expose
 * polar axes traversal.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

    internal class CartesianLayoutPolicy : CoordinateSystemLayoutBase<ICartesianAxesTraversal>
    {
        /// <summary>
        /// Supplies the padding option read on every layout pass; when its padding is null,
        /// LayoutCore builds a default instead.
        /// </summary>
        private readonly IPaddedItem paddedItem;

        public CartesianLayoutPolicy(IPaddedItem paddedItem)
        {
            this.paddedItem = paddedItem;
        }

        /// <summary>
        /// Returns the view as ICartesianAxesTraversal only when it implements both the Cartesian
        /// view interface and that traversal interface; otherwise it returns null.
        /// </summary>
        protected override ICartesianAxesTraversal __n41ada064598cacdc267014e0(ICoordinateSystemView view)
        {
            if (view is ICartesianCoordinateSystemView && view is ICartesianAxesTraversal)
            {
                return view as ICartesianAxesTraversal;
            }
            return null;
        }

        /// <summary>
        /// Computes the plot area from bounds minus padding and pushes it into every axis scale
        /// before any axis is laid out, since the axis layout methods read origin positions back
        /// through those scales. It returns the views rectangle and the series rectangle, which
        /// differ only when scrolling is possible.
        /// </summary>
        protected override ICoordinateSystemLayout2 LayoutCore(ICartesianAxesTraversal traversal, IChartRenderer renderer, IRenderContext context, IRectangle bounds)
        {
            List<ILabelAxisView> horizontalAxisViews = ArrayExtensions.asArray<ILabelAxisView>(traversal._getHorizontalAxisViews());
            List<ILabelAxisView> verticalAxisViews = ArrayExtensions.asArray<ILabelAxisView>(traversal._getVerticalAxisViews());
            // A null padding is replaced by a default: percentage values on the left and right,
            // pixel values on the top and bottom.
            PaddingOption padding = paddedItem.padding;
            if (padding == null)
            {
                JsonElement? noOption = null;
                padding = new PixelPercentageThickness(noOption, null);
                padding.left = ValueOptionFactory._percentageValueOption(5, noOption);
                padding.right = ValueOptionFactory._percentageValueOption(5, noOption);
                padding.top = ValueOptionFactory._pixelValueOption(6, noOption);
                padding.bottom = ValueOptionFactory._pixelValueOption(6, noOption);
            }
            // A percentage value is multiplied by the bounds width (left and right) or the bounds
            // height (top and bottom). A pixel value is used as is, and a missing side counts as
            // 0.
            double left = padding.left == null ? 0 : (padding.left.type == ValueOptionType.Percentage ? bounds.width * padding.left.value : padding.left.value);
            double top = padding.top == null ? 0 : (padding.top.type == ValueOptionType.Percentage ? bounds.height * padding.top.value : padding.top.value);
            double right = padding.right == null ? 0 : (padding.right.type == ValueOptionType.Percentage ? bounds.width * padding.right.value : padding.right.value);
            double bottom = padding.bottom == null ? 0 : (padding.bottom.type == ValueOptionType.Percentage ? bounds.height * padding.bottom.value : padding.bottom.value);
            LabelBounds edges = new LabelBounds(left, top, right, bottom);
            // The same edges object is later passed to every axis layout call, which changes its
            // sides in place.
            IRectangle rect = ComputeInnerRect(bounds, edges);
            IRectangle seriesRect = null, viewsRect = null;
            // When scrolling is possible, the axis ranges span a rectangle scaled down by the
            // traversal's view sizes, while the series still use the full inner rectangle. For
            // example, an inner width of 600 with a horizontal view size of 2 gives axis views 300
            // wide.
            if (traversal._canScroll())
            {
                IRectangle canScrollViewsRect = GeometryFactory.buildRectangle(rect.left, rect.top, rect.width / traversal._getHorizontalViewSize(), rect.height / traversal._getVerticalViewSize());
                ApplyAxisRanges(traversal, bounds, canScrollViewsRect, renderer, true);
                seriesRect = rect;
                viewsRect = canScrollViewsRect;
            }
            else
            {
                ApplyAxisRanges(traversal, bounds, rect, renderer, true);
                seriesRect = rect;
                viewsRect = rect;
            }
            // Vertical axis views go through LayoutHorizontalAxisView with the first horizontal
            // view as origin axis. Horizontal views then go through LayoutVerticalAxisView with
            // the first vertical view. Calls run in list order because each one can shrink the
            // shared edges that the next call reads.
            foreach (ILabelAxisView verticalAxisView in verticalAxisViews)
            {
                LayoutHorizontalAxisView(verticalAxisView, renderer, bounds, context, edges, viewsRect, rect, ArrayExtensions.Get<ILabelAxisView>(horizontalAxisViews, 0));
            }
            foreach (ILabelAxisView horizontalAxisView in horizontalAxisViews)
            {
                LayoutVerticalAxisView(horizontalAxisView, renderer, bounds, context, edges, viewsRect, rect, ArrayExtensions.Get<ILabelAxisView>(verticalAxisViews, 0));
            }
            return new CoordinateSystemLayoutResult(viewsRect, seriesRect);
        }

        /// <summary>
        /// The range is listed bottom first, then top. With explicitRange the public _setRange is
        /// used, otherwise _internalSetRange.
        /// </summary>
        protected void SetVerticalAxisRange(ILabelAxisView axisView, IRectangle rect, bool explicitRange)
        {
            if (explicitRange)
            {
                axisView._scaleModel._setRange(new List<double>
				{
					rect.bottom,
					rect.top
				});
            }
            else
            {
                axisView._scaleModel._internalSetRange(new List<double>
				{
					rect.bottom,
					rect.top
				});
            }
        }

        /// <summary>
        /// The range is listed left first, then right. With explicitRange the public _setRange is
        /// used, otherwise _internalSetRange.
        /// </summary>
        protected virtual void SetHorizontalAxisRange(ILabelAxisView axisView, IRectangle rect, bool explicitRange)
        {
            if (explicitRange)
            {
                axisView._scaleModel._setRange(new List<double>
				{
					rect.left,
					rect.right
				});
            }
            else
            {
                axisView._scaleModel._internalSetRange(new List<double>
				{
					rect.left,
					rect.right
				});
            }
        }

        /// <summary>
        /// Insets the rectangle by the four edges. When the insets overlap, the size is clamped to
        /// 0 and the position moves back by half the overlap. Example: left 0, width 10, left inset
        /// 8, right inset 6 gives width -4, so left becomes 8 - 2 = 6 and width 0, midway between
        /// the two inset lines.
        /// </summary>
        protected IRectangle ComputeInnerRect(IRectangle rect, IEdgesProvider edges)
        {
            double left = rect.left + edges._getLeft();
            double top = rect.top + edges._getTop();
            double width = rect.width - edges._getLeft() - edges._getRight();
            double height = rect.height - edges._getTop() - edges._getBottom();
            if (width < 0)
            {
                left -= -width / 2.0;
                width = 0;
            }
            if (height < 0)
            {
                top -= -height / 2.0;
                height = 0;
            }
            return GeometryFactory.buildRectangle(left, top, width, height);
        }

        /// <summary>
        /// Measures the axis against the views width and the full bounds height, then places its
        /// view strip, and an optional label strip, above or below the plot area.
        /// </summary>
        protected virtual void LayoutVerticalAxisView(ILabelAxisView axisView, IChartRenderer renderer, IRectangle bounds, IRenderContext context, LabelBounds edges, IRectangle viewsRect, IRectangle innerRect, ILabelAxisView originAxisView)
        {
            ISize size = GeometryFactory.buildSize(viewsRect.width, bounds.height);
            List<double> list = MeasureVerticalSize(axisView, size, renderer);
            double viewSize = ArrayExtensions.Get<double>(list, 0);
            double labelSize = ArrayExtensions.Get<double>(list, 1);
            Position position = axisView.getViewPosition();
            Position labelPosition = axisView.getLabelPosition();
            double? origin = axisView._getAcutalOrigin();
            bool hasOtherSide = axisView._hasOtherSide();
            // Recomputed from the current edges so that earlier axes on the same side have already
            // been accounted for.
            IRectangle layoutRect = ComputeInnerRect(bounds, edges);
            double? originOffset = null;
            // An axis with an actual origin is pinned to the position that the origin axis's scale
            // gives for that origin value. This only works if ApplyAxisRanges ran first.
            if (origin.HasValue && originAxisView != null)
            {
                originOffset = originAxisView._scaleModel._value(origin);
            }
            // The top of the rectangle starts at 0 and stays there if the position is neither Top
            // nor Bottom.
            IRectangle rect = GeometryFactory.buildRectangle(viewsRect.left, 0.0, viewsRect.width, viewSize);
            IRectangle otherSideRect = hasOtherSide ? GeometryFactory.buildRectangle(viewsRect.left, 0.0, viewsRect.width, labelSize) : null;
            if (originOffset.HasValue)
            {
                // Top places the strip so it ends at the origin offset, Bottom so it starts there.
                // No edge space is consumed in this branch.
                if (position == Position.Top)
                {
                    rect.top = originOffset.Value - viewSize;
                }
                else if (position == Position.Bottom)
                {
                    rect.top = originOffset.Value;
                }
            }
            else
            {
                if (position == Position.Top)
                {
                    // Unpinned axes sit just outside the current inner rectangle, and the shared
                    // edges shrink by the strip size, so the next axis on that side stacks beyond
                    // this one.
                    rect.top = layoutRect.top - viewSize;
                    edges.Top -= viewSize;
                }
                else if (position == Position.Bottom)
                {
                    rect.top = layoutRect.bottom;
                    edges._bottom -= viewSize;
                }
            }
            // The label strip is placed and consumes edges based on the label position, whether or
            // not the axis is pinned to an origin.
            if (otherSideRect != null)
            {
                if (labelPosition == Position.Top)
                {
                    otherSideRect.top = layoutRect.top - labelSize;
                    edges.Top -= labelSize;
                }
                else if (labelPosition == Position.Bottom)
                {
                    otherSideRect.top = layoutRect.bottom;
                    edges._bottom -= labelSize;
                }
            }

            // These context rectangles are visible to the axis only during its _layout call and
            // are reset to null afterwards. That keeps them from reaching the next axis or later
            // rendering.
            context._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(viewsRect.left, viewsRect.top, viewsRect.width, innerRect.height);
            if (hasOtherSide)
            {
                context._otherSideRect = otherSideRect;
                axisView._layout(renderer, rect, context);
                context._otherSideRect = null;
            }
            else
            {
                axisView._layout(renderer, rect, context);
            }
            context._lineCartesianCoordinateSystemContent = null;
        }

        /// <summary>
        /// Horizontal counterpart of LayoutVerticalAxisView: it measures against the full bounds
        /// width and the views height, then places strips left or right of the plot area.
        /// </summary>
        protected virtual void LayoutHorizontalAxisView(ILabelAxisView axisView, IChartRenderer renderer, IRectangle bounds, IRenderContext context, LabelBounds edges, IRectangle viewsRect, IRectangle innerRect, ILabelAxisView originAxisView)
        {
            ISize size = GeometryFactory.buildSize(bounds.width, viewsRect.height);
            List<double> list = MeasureHorizontalSize(axisView, size, renderer);
            double viewSize = ArrayExtensions.Get<double>(list, 0);
            double labelSize = ArrayExtensions.Get<double>(list, 1);
            Position position = axisView.getViewPosition();
            Position labelPosition = axisView.getLabelPosition();
            double? origin = axisView._getAcutalOrigin();
            bool hasOtherSide = axisView._hasOtherSide();
            IRectangle layoutRect = ComputeInnerRect(bounds, edges);
            double? originOffset = null;
            if (origin.HasValue && originAxisView != null)
            {
                originOffset = originAxisView._scaleModel._value(origin);
            }
            IRectangle rect = GeometryFactory.buildRectangle(0.0, viewsRect.top, viewsRect.height, viewSize);
            IRectangle otherSideRect = hasOtherSide ? GeometryFactory.buildRectangle(0.0, viewsRect.top, viewsRect.height, labelSize) : null;
            // Left places the strip so it ends at the origin offset, Right so it starts there.
            // Pinned axes leave the edges untouched.
            if (originOffset.HasValue)
            {
                if (position == Position.Left)
                {
                    rect.left = originOffset.Value - viewSize;
                }
                else if (position == Position.Right)
                {
                    rect.left = originOffset.Value;
                }
            }
            else
            {
                if (position == Position.Left)
                {
                    // Unpinned axes sit just outside the current inner rectangle, and the edges
                    // shrink so that later axes stack further out.
                    rect.left = layoutRect.left - viewSize;
                    edges.Left -= viewSize;
                }
                else if (position == Position.Right)
                {
                    rect.left = layoutRect.right;
                    edges._right -= viewSize;
                }
            }
            if (otherSideRect != null)
            {
                if (labelPosition == Position.Left)
                {
                    otherSideRect.left = layoutRect.left - labelSize;
                    edges.Left -= labelSize;
                }
                else if (labelPosition == Position.Right)
                {
                    otherSideRect.left = layoutRect.right;
                    edges._right -= labelSize;
                }
            }
            // These context rectangles are cleared after _layout so they apply to this axis only.
            context._lineCartesianCoordinateSystemContent = GeometryFactory.buildRectangle(viewsRect.left, viewsRect.top, innerRect.width, viewsRect.height);
            if (otherSideRect != null)
            {
                context._otherSideRect = otherSideRect;
                axisView._layout(renderer, rect, context);
                context._otherSideRect = null;
            }
            else
            {
                axisView._layout(renderer, rect, context);
            }
            context._lineCartesianCoordinateSystemContent = null;
        }

        /// <summary>
        /// Returns [viewSize, labelSize]. labelSize stays 0 unless the axis has an other side. The
        /// measured size is capped at the suggested height, then replaced by a forced height if
        /// any, then capped by a forced maximum, which wins over the forced height. Example:
        /// suggested 40, measured 55 gives 40; forced 30 gives 30; maximum 25 gives 25.
        /// </summary>
        protected List<double> MeasureVerticalSize(ILabelAxisView axisView, ISize size, IChartRenderer renderer)
        {
            double viewSize = 0;
            double labelSize = 0;
            double suggestedHeight = axisView._getSuggestHeight(size.height);
            IAxisSizeMeasure measure = axisView._measure(renderer, GeometryFactory.buildSize(size.width, suggestedHeight));
            // With an other side, the lines and the labels are measured as separate strips, and
            // only the lines strip is capped.
            if (axisView._hasOtherSide())
            {
                viewSize = measure._linesSize.height > suggestedHeight ? suggestedHeight : measure._linesSize.height;
                labelSize = measure._lablesSize.height;
            }
            else
            {
                viewSize = measure._size.height > suggestedHeight ? suggestedHeight : measure._size.height;
            }
            double? forceHeight = axisView._getForceHeight(size.height);
            if (forceHeight.HasValue)
            {
                viewSize = forceHeight.Value;
            }
            double? forceMaxHeight = axisView._getForceMaxHeight(size.height);
            if (forceMaxHeight.HasValue && viewSize > forceMaxHeight.Value)
            {
                viewSize = forceMaxHeight.Value;
            }
            return new List<double>
			{
				viewSize,
				labelSize
			};
        }

        /// <summary>
        /// Returns [viewSize, labelSize] in the same order. It uses the width-based suggestion,
        /// forced width and forced maximum width, and applies the same cap, override and maximum
        /// sequence as MeasureVerticalSize.
        /// </summary>
        protected List<double> MeasureHorizontalSize(ILabelAxisView axisView, ISize size, IChartRenderer renderer)
        {
            double viewSize = 0;
            double labelSize = 0;
            double suggestedWidth = axisView._getSuggestWidth(size.width);
            IAxisSizeMeasure measure = axisView._measure(renderer, GeometryFactory.buildSize(suggestedWidth, size.height));
            if (axisView._hasOtherSide())
            {
                viewSize = measure._linesSize.height > suggestedWidth ? suggestedWidth : measure._linesSize.height;
                labelSize = measure._lablesSize.height;
            }
            else
            {
                viewSize = measure._size.height > suggestedWidth ? suggestedWidth : measure._size.height;
            }
            double? forceWidth = axisView._getForceWidth(size.width);
            if (forceWidth.HasValue)
            {
                viewSize = forceWidth.Value;
            }
            double? forceMaxWidth = axisView._getForceMaxWidth(size.width);
            if (forceMaxWidth.HasValue && viewSize > forceMaxWidth.Value)
            {
                viewSize = forceMaxWidth.Value;
            }
            return new List<double>
			{
				viewSize,
				labelSize
			};
        }

        /// <summary>
        /// Sets the range of every vertical and horizontal axis view to the given rectangle. Each
        /// view is cast to ILabelAxisView, so a view of another type throws InvalidCastException.
        /// </summary>
        private void ApplyAxisRanges(ICartesianAxesTraversal traversal, IRectangle bounds, IRectangle rect, IChartRenderer renderer, bool explicitRange)
        {
            foreach (IAxisView verticalAxisView in traversal._getVerticalAxisViews())
            {
                SetVerticalAxisRange((ILabelAxisView)verticalAxisView, rect, explicitRange);
            }
            foreach (IAxisView horizontalAxisView in traversal._getHorizontalAxisViews())
            {
                SetHorizontalAxisRange((ILabelAxisView)horizontalAxisView, rect, explicitRange);
            }
        }
    }

    /// <summary>
    /// Plugin that supplies a PolarLayout as the layout policy for matching coordinate system views
    /// and answers interface queries with itself.
    /// </summary>
    internal class PolygonalViewPlugin : ICoordinateSystemViewLayoutPolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Shared instance built once by the static constructor.
        /// </summary>
        public static readonly PolygonalViewPlugin _defaultPlugin;

        private string _name;

        private string _type;

        private double _priority;

        public string name
        {
            get
            {
                return _name;
            }
            private set
            {
                _name = value;
            }
        }

        public string type
        {
            get
            {
                return _type;
            }
            private set
            {
                _type = value;
            }
        }

        public double priority
        {
            get
            {
                return _priority;
            }
            private set
            {
                _priority = value;
            }
        }

        static PolygonalViewPlugin()
        {
            _defaultPlugin = new PolygonalViewPlugin();
        }

        /// <summary>
        /// Fixes the plugin's name, type and priority of 1.0. The setters are private, so these
        /// values cannot change after construction.
        /// </summary>
        public PolygonalViewPlugin()
        {
            string text = "MirrorCartesianPolygonalViewPlugin";
            name = text;
            type = "MirrorCartesianPolygonal";
            priority = 1.0;
        }

        /// <summary>
        /// Returns a layout only for a view that is Cartesian, supports polar traversal and has a
        /// definition type matching one of two names. It returns null otherwise.
        /// </summary>
        public ICoordinateSystemLayoutPolicy _buildCoordinateSystemViewLayoutPolicy(ICoordinateSystemView view, IPlugin plugin)
        {
            string text = view._getDefinition()._getType();
            if (view is ICartesianCoordinateSystemView && view is IPolarAxesTraversal)
            {
                if (text == "MirrorCartesianPolygonal" || text == ResourceStrings.LookupString("", 57532))
                {
                    // Arguments may be absent. The strict mode flag is read only when they
                    // implement IStrictModeOption.
                    IChartOption arguments = plugin != null ? plugin.arguments : null;
                    bool? strictMode = arguments is IStrictModeOption ? ((IStrictModeOption)arguments)._strictMode : null;
                    IRadiusOption radiusOption;
                    if (arguments is IRadiusOption)
                    {
                        radiusOption = (IRadiusOption)arguments;
                    }
                    else
                    {
                        // Arguments that are not already a radius option are wrapped in a new
                        // RadiusOption built from their raw option, or from null when there are no
                        // arguments.
                        radiusOption = new RadiusOption(arguments == null ? null : arguments.option(), strictMode);
                    }
                    // A null radius falls back to 60.
                    return new PolarLayout(radiusOption.radius ?? 60);
                }
            }
            return null;
        }

        /// <summary>
        /// Returns this plugin for either of two interface names and null for any other name.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 58292) || interfaceName == ResourceStrings.LookupString("", 62750))
            {
                return this;
            }
            return null;
        }
    }
}
