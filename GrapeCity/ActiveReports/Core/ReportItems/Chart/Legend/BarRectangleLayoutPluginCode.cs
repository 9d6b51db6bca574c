/*
 * Lays out chart legend items and supplies two chart plugins that the chart finds by string id
 * through queryInterface. BarRectangleLayoutPlugin offers itself as a view layout only for bar
 * plot views with rectangular bars, and its layout widens zero-sized bounds to one unit.
 * GridLinePolicyPlugin shows grid lines only when the render context is not rendering labels.
 * LegendItemsLayout first measures each visible legend item and stores a content size and per-item
 * rectangles relative to the content origin. OnLayoutComplete then moves those rectangles to
 * absolute coordinates and lays out each item, and RenderContent does nothing until a measure pass
 * has stored bounds.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using Orientation = global::GrapeCity.DataVisualization.Chart.Orientation;

    internal class BarRectangleLayoutPlugin : BaseViewLayout, IViewLayoutBuilder, IInterfaceQueryable, IPluginInfo
    {
        public BarRectangleLayoutPlugin()
        {
            name = "grapecity.ar5.common.polarchart";
            type = ResourceStrings.LookupString("", 61925);
            priority = 10;
        }

        /// <summary>
        /// Works on a clone, so the caller's rectangle is unchanged. A non-positive height becomes
        /// 1 only when centerAlign is false, and a non-positive width becomes 1 only when it is
        /// true. For example, a 0 by 0 box with centerAlign false comes back 0 wide and 1 high.
        /// </summary>
        public override IRectangle layout(IRectangle bounds, bool centerAlign)
        {
            var ret = bounds.clone();
            if (ret.height <= 0)
            {
                if (!centerAlign)
                {
                    ret.height = 1;
                }
            }
            if (ret.width <= 0 && centerAlign)
            {
                ret.width = 1;
            }
            return ret;
        }

        /// <summary>
        /// Returns this plugin as the builder result only when the container resolves to a
        /// BarPlotView whose _isRectangleBar() is true; for any other plot view, or when none
        /// resolves, it returns null.
        /// </summary>
        public IInterfaceQueryable buildViewLayout(IChartElement3 axisContainer)
        {
            var plotViewRef = ChartDefaults._toPlotView(axisContainer);
            if (plotViewRef != null)
            {
                if (plotViewRef is BarPlotView && (plotViewRef as BarPlotView)._isRectangleBar())
                {
                    return this;
                }
            }

            return null;
        }

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        /// <summary>
        /// Answers both the generic chart-plugin id and its own name, and passes any other id to
        /// the base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string id)
        {
            if (id == "grapecity.dv.chart-plugin" || id == "grapecity.ar5.common.polarchart")
            {
                return this;
            }

            return base.queryInterface(id);
        }

        /// <summary>
        /// A single shared instance; the plugin keeps no per-chart state, so one object can be
        /// reused.
        /// </summary>
        public static readonly BarRectangleLayoutPlugin defaultPlugin = new BarRectangleLayoutPlugin();
    }

    internal class GridLinePolicyPlugin : IGridLineDisplayPolicy, IGridLineDisplayPolicyBuilder, IInterfaceQueryable, IPluginInfo
    {
        public GridLinePolicyPlugin()
        {
            name = "grapecity.ar5.chart.polar.axis.grid.display.policy";
            type = "grapecity.ar5.chart.polar.axis.grid.display.policy";
            priority = 0;
        }
        /// <summary>
        /// The gridPosition argument is not consulted: grid lines are shown exactly when the render
        /// context is not rendering labels.
        /// </summary>
        public bool _shouldDisplay(global::GrapeCity.DataVisualization.Options.AxisPosition gridPosition, IRenderContext view)
        {
            if (!view._renderLabel)
            {
                return true;
            }

            return false;
        }
        public IGridLineDisplayPolicy _buildGridLineDisplayPolicy()
        {
            return this;
        }
        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }
        /// <summary>
        /// Only the grid display plugin id is recognised; any other id yields null instead of
        /// falling back.
        /// </summary>
        public IInterfaceQueryable queryInterface(string id)
        {
            if (id == "grapecity.dv.axis.grid.display.plugin")
            {
                return this;
            }

            return null;
        }
    }

    internal class LegendItemsLayout : StackPanelLegendListView
    {
        /// <summary>
        /// Item rectangles set by _measure, relative to the content origin and parallel by index to
        /// _layoutedItemViews; null until a measure pass runs.
        /// </summary>
        private List<IRectangle> _legendItemBounds;
        /// <summary>
        /// Visible items from the last measure, in original order; may be cut to the number of
        /// rectangles during layout.
        /// </summary>
        private List<ILegendItemView> _layoutedItemViews;
        private ISize _contentSize;
        
        public LegendItemsLayout(ILegendView legendView, List<ILegendItemView> legendItemViews) : base(legendView, legendItemViews)
        { }
        
        public override List<ILegendItemView> _layoutedLegendItemViews()
        {
            return _layoutedItemViews;
        }

        /// <summary>
        /// The first orientation found wins, in this order: the legend view's own option, the plot
        /// area's legend option, then the config's legend option. Only when none is set does it ask
        /// the list view, cast to LegendLayout4, for a suggested orientation.
        /// </summary>
        public override Orientation _orientation()
        {
            var orientation = _legendView()._option.orientation;
            if (orientation.HasValue)
            {
                return EnumHelper._toNonNullEnum<Orientation>(orientation, Orientation.Vertical);
            }

            var viewOption = _legendView()._getPlotAreaView()._getDefinition()._plotAreaOption.legend;
            orientation = viewOption?.orientation;
            if (orientation.HasValue)
            {
                return EnumHelper._toNonNullEnum<Orientation>(orientation, Orientation.Vertical);
            }

            var userOption = _legendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
            orientation = userOption?.orientation;
            if (orientation.HasValue)
            {
                return EnumHelper._toNonNullEnum<Orientation>(orientation, Orientation.Vertical);
            }

            return (_legendView()._legendListView() as LegendLayout4)._suggestedOrientation();
        }
        
        /// <summary>
        /// Clears the measured bounds and size, so RenderContent and OnLayoutComplete do nothing
        /// until _measure runs again; _layoutedItemViews is left as it was.
        /// </summary>
        public override void Init(ISize groupBoxSize)
        {
            _legendItemBounds = null;
            _contentSize = null;
        }

        public override ISize calcInnerContentSize()
        {
            return _contentSize;
        }

        private double _spacing() => 10.0;
        
        public override IMeasureResult _measure(IChartRenderer context, ISize availableSize)
        {
            // A zero or negative extent yields empty lists and a zero size, so the later layout
            // and render passes have no items to place.
            if (availableSize.width <= 0 || availableSize.height <= 0)
            {
                _contentSize = GeometryFactory.buildSize(0, 0);
                _layoutedItemViews = new List<ILegendItemView>();
                _legendItemBounds = new List<IRectangle>();
                return new MeasureResult(GeometryFactory.buildSize(0, 0));
            }

            var childSizes = new List<ISize>();
            var childLegendItemViews = new List<ILegendItemView>();
            foreach (var legendItemView in _legendItemViews())
            {
                if (legendItemView._isVisible())
                {
                    ArrayExtensions.Append(childLegendItemViews, new[] { legendItemView });
                    // Each visible item is measured against a fixed 31 by 31 box, whatever the
                    // available size.
                    var measureSize = GeometryFactory.buildSize(31, 31);
                    var childSize = legendItemView._measure(context, measureSize).Size;
                    ArrayExtensions.Append(childSizes, new[] { childSize });
                }
            }
            _layoutedItemViews = childLegendItemViews;
            var childMaxWidth = 0.0;
            var childMaxHeight = 0.0;
            var itemTotalW = 0.0;
            foreach (var childSize in childSizes)
            {
                childMaxWidth = Math.Max(childMaxWidth, childSize.width);
                childMaxHeight = Math.Max(childMaxHeight, childSize.height);
                itemTotalW += childSize.width;
            }

            // Sizes are derived only when an extent is unbounded; a finite size is used as given.
            if (!NumberUtil.isFinite(availableSize.width) || !NumberUtil.isFinite(availableSize.height))
            {
                if (_orientation() == Orientation.Horizontal)
                {
                    var availableWidth = availableSize.width;
                    // Everything fits on one row: width is the total item width plus 10 per item,
                    // capped at the available width, and height is the tallest item plus 10. Items
                    // of 20, 30 and 25 give 105 wide.
                    if (availableWidth >= itemTotalW)
                    {
                        availableSize = GeometryFactory.buildSize(
                            Math.Min(itemTotalW + childSizes.Count * _spacing(), availableWidth),
                            childMaxHeight + _spacing());
                    }
                    else
                    {
                        // Otherwise uniform cells are packed into a grid, then the column count is
                        // recomputed so no column is left empty. For width 100, widest item 30 and
                        // 5 items: floor(3.33) is 3 columns, ceil(5/3) is 2 rows, ceil(5/2) is 3
                        // columns, giving 90 by twice the tallest.
                        var horizontalCount = Math.Floor(availableWidth / childMaxWidth);
                        if (horizontalCount == 0)
                        {
                            horizontalCount = 1;
                        }
                        horizontalCount = Math.Min(horizontalCount, childSizes.Count);
                        var verticalCount = Math.Ceiling(childSizes.Count / horizontalCount);
                        horizontalCount = Math.Ceiling(childSizes.Count / verticalCount);
                        availableSize = GeometryFactory.buildSize(horizontalCount * childMaxWidth, childMaxHeight * verticalCount);
                    }
                }
                else
                {
                    var availableHeight = availableSize.height;
                    // Vertical orientation fills rows first and then columns. For height 100,
                    // tallest item 30 and 5 items: 3 rows, ceil(5/3) is 2 columns, ceil(5/2) is 3
                    // rows. An infinite height with 3 items gives one column of 3 rows.
                    var verticalCount = Math.Floor(availableHeight / childMaxHeight);
                    if (verticalCount == 0)
                    {
                        verticalCount = 1;
                    }
                    verticalCount = Math.Min(verticalCount, childSizes.Count);
                    var horizontalCount = Math.Ceiling(childSizes.Count / verticalCount);
                    verticalCount = Math.Ceiling(childSizes.Count / horizontalCount);
                    availableSize = GeometryFactory.buildSize(horizontalCount * childMaxWidth, childMaxHeight * verticalCount);
                    // A single column gets 10 extra height per item, capped at the available
                    // height, and 10 extra width. For 3 items 20 high with unbounded height, that
                    // is 60 plus 30, so 90.
                    if (horizontalCount == 1 && verticalCount == childSizes.Count)
                    {
                        availableSize.height = Math.Min(availableSize.height + childSizes.Count * _spacing(), availableHeight);
                        availableSize.width += _spacing();
                    }
                }
            }
            _contentSize = availableSize.clone();
            _legendItemBounds = _calcBounds(childLegendItemViews, childSizes, availableSize);
            return new MeasureResult(availableSize);
        }

        /// <summary>
        /// Puts all items on one row with equal gaps. The gap is the spare width divided by the
        /// item count, and half a gap sits before the first item. For width 105 and widths 20, 30
        /// and 25, the gap is 10 and the lefts are 5, 35 and 75.
        /// </summary>
        private List<IRectangle> _calcBoundsItemWidth(List<IRectangle> itemBounds, ISize availableSize, double itemTotalW)
        {
            var height = availableSize.height;
            var interval = (availableSize.width - itemTotalW) / itemBounds.Count;
            var left = interval / 2;
            for (var i = 0; i < itemBounds.Count; i++)
            {
                var bounds = ArrayExtensions.Get(itemBounds, i);
                _setBounds(bounds, left, 0, bounds.width, height);
                left += bounds.width + interval;
            }

            return itemBounds;
        }

        /// <summary>
        /// Keeps each item's natural width when all fit on one row. Otherwise it places items
        /// row-major into equal cells the size of the widest and tallest item. The spare space is
        /// shared as gaps between cells, with half a gap at each edge.
        /// </summary>
        private List<IRectangle> _calcBounds(List<ILegendItemView> itemViews, List<ISize> availableSizes, ISize availableSize)
        {
            Func<ISize, IRectangle> convertFunc = size => GeometryFactory.buildRectangle(0, 0, size.width, size.height);
            var itemBounds = ArrayExtensions.Map(availableSizes, convertFunc);
            var maxItemW = 0.0;
            var maxItemH = 0.0;
            var itemTotalW = 0.0;
            foreach (var size in availableSizes)
            {
                maxItemW = Math.Max(maxItemW, size.width);
                maxItemH = Math.Max(maxItemH, size.height);
                itemTotalW += size.width;
            }
            if (availableSize.width >= itemTotalW)
            {
                return _calcBoundsItemWidth(itemBounds, availableSize, itemTotalW);
            }

            var horizontalCount = _calcEachHorizontalSpace(availableSize.width, maxItemW);
            // When not even one item fits across, a single column is used and the cell is narrowed
            // to the available width; the same is done for height below.
            if (horizontalCount == 0 && availableSize.width > 0)
            {
                horizontalCount = 1;
                maxItemW = availableSize.width;
            }

            var verticalCount = _calcEachHorizontalSpace(availableSize.height, maxItemH);
            if (verticalCount == 0 && availableSize.height > 0)
            {
                verticalCount = 1;
                maxItemH = availableSize.height;
            }
            horizontalCount = Math.Min(horizontalCount, itemViews.Count);
            // Rows are capped at what the items need, and columns are then trimmed to fill those
            // rows. For 5 items, 3 columns by 2 rows fit: min(2, ceil(5/3)) is 2 rows and
            // min(ceil(5/2), 3) is 3 columns.
            verticalCount = Math.Min(verticalCount, Math.Ceiling(itemViews.Count / horizontalCount));
            horizontalCount = Math.Min(Math.Ceiling(itemViews.Count / verticalCount), horizontalCount);

            var horizontalInterval = (availableSize.width - horizontalCount * maxItemW) / horizontalCount;
            var verticalInterval = (availableSize.height - verticalCount * maxItemH) / verticalCount;
            var rowTop = verticalInterval / 2;

            for (var row = 0; row < verticalCount; row++)
            {
                var colLeft = horizontalInterval / 2;
                for (var col = 0; col < horizontalCount; col++)
                {
                    // The last row may be partial, so filling stops once every item has a cell.
                    if (row * horizontalCount + col >= itemViews.Count)
                    {
                        break;
                    }

                    var legendItemBounds = ArrayExtensions.Get(itemBounds, row * horizontalCount + col);
                    _setBounds(legendItemBounds, colLeft, rowTop, maxItemW, maxItemH);
                    colLeft += maxItemW + horizontalInterval;
                }

                rowTop += maxItemH + verticalInterval;
            }

            // When the grid has fewer cells than items, the list length is set to the cell count,
            // and OnLayoutComplete then cuts the item views to match.
            ArrayExtensions.setLength(itemBounds, (int)Math.Min(verticalCount * horizontalCount, itemViews.Count));
            return itemBounds;
        }

        /// <summary>
        /// Counts how many items of itemSize fit in space. A ratio within 0.001 below the next
        /// whole number is rounded up, so that floating-point error does not cost a slot: 89.9995 /
        /// 30 gives 3, not 2.
        /// </summary>
        private double _calcEachHorizontalSpace(double space, double itemSize)
        {
            double num = space / itemSize;
            if (Math.Abs((Math.Ceiling(num) - num)) < 0.001)
            {
                return Math.Ceiling(num);
            }

            return Math.Floor(num);
        }

        /// <summary>
        /// The item is left-aligned in its cell and centred vertically using its height before
        /// clamping, then clipped to the cell size. A taller item therefore gets a top above the
        /// cell's top.
        /// </summary>
        private void _setBounds(IRectangle bounds, double left, double top, double width, double height)
        {
            bounds.left = left;
            bounds.top = top + (height - bounds.height) / 2;
            if (bounds.width > width)
            {
                bounds.width = width;
            }
            if (bounds.height > height)
            {
                bounds.height = height;
            }
        }

        protected override void OnLayoutComplete(IChartRenderer context, IRectangle absBound, IRenderContext paintParam)
        {
            if (_legendItemBounds == null)
            {
                return;
            }

            var startLeft = absBound.left;
            var startTop = absBound.top;
            // Drops item views that received no rectangle, so views and bounds stay the same
            // length for the index loop.
            ArrayExtensions.setLength(_layoutedItemViews, _legendItemBounds.Count);
            var itemViews = _layoutedItemViews;
            for (var i = 0; i < itemViews.Count; i++)
            {
                var itemView = ArrayExtensions.Get(itemViews, i);
                var bounds = ArrayExtensions.Get(_legendItemBounds, i);
                // The stored rectangles are shifted in place from content-relative to absolute
                // coordinates before each item lays itself out.
                bounds.left += startLeft;
                bounds.top += startTop;
                itemView._layout(context, bounds, paintParam);
            }
        }

        protected override void RenderContent(IChartRenderer context, IRectangle absBound, IRenderContext paintParam)
        {
            if (_legendItemBounds == null)
            {
                return;
            }
            base.RenderContent(context, absBound, paintParam);
        }
    }
}
