/*
 * Lays out and draws chart points as markers along the horizontal axis. Points are grouped first
 * by the grouping mode of their series' detail value, then by the x dimension object they belong
 * to. LayoutCore walks every series of every group view, buckets and measures the points, then
 * places them. Stacked groups pile markers upward from a shared baseline; other groups spread them
 * side by side, centered on the category's axis position. Placed points are kept in _visualViews,
 * and the bounds become a band centered vertically in the layout rectangle. RenderCore later
 * renders each series' points inside the same cached text style.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Each group of series is wrapped by CreateSeriesView in a CartesianSeriesGroup that refers
    /// back to this layout instance.
    /// </summary>
    internal class ClusteredSeriesLayout<TDataModel, TExtension> :
        CartesianPlotBase3<TDataModel, TExtension, CartesianGroupView>, CartesianPlotView3, IPlotView,
        IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout,
        IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget,
        IAnnotationHost, IDataCollection, ISwapAxesProvider, IAxisModeProvider, CartesianPlotView2
        where TDataModel : ICoordinateSystemHostView
        where TExtension : SeriesDefinition
    {
        /// <summary>
        /// Horizontal gap inserted between neighboring markers of a non-stacked category. It is
        /// read once from the constant table in the constructor and also used to advance the x
        /// position after each marker.
        /// </summary>
        private readonly double _categorySpace;
        /// <summary>
        /// Starts as RectangleValue.ReadOnlyRect and is replaced with the layout rectangle at the
        /// start of every LayoutCore call, so _getBackgroundRectangle reports the area given to the
        /// most recent layout.
        /// </summary>
        private IRectangle _backgroundRectangle;
        /// <summary>
        /// Filled lazily by GetTextStyle and then reused by both layout and render.
        /// </summary>
        private IStyle2 _canvasTextStyle;

        public ClusteredSeriesLayout(TDataModel dataModel, TExtension extension, CartesianPlotDataModel options) : base(dataModel, extension, options)
        {
            _categorySpace = EmbeddedArrays.GetDouble(28);
            this._backgroundRectangle = RectangleValue.ReadOnlyRect;
        }

        /// <summary>
        /// The index argument is ignored; every group of series data gets the same wrapper type,
        /// bound to this layout.
        /// </summary>
        protected override CartesianGroupView CreateSeriesView(CartesianGroupData dataModels, int dataModelIndex)
        {
            return new CartesianSeriesGroup<TExtension, ClusteredSeriesLayout<TDataModel, TExtension>>(this, dataModels);
        }

        public void _setBackgroundRectangle(IRectangle value)
        {
            _backgroundRectangle = value;
        }
        public double? xOffset { get; set; }
        public double? yOffset { get; set; }

        /// <summary>
        /// Gives the horizontal scale the same domain padding at both ends; nothing happens when
        /// there is no horizontal axis view.
        /// </summary>
        public override void _initAxis()
        {
            if (_horizontalAxisView() != null)
            {
                _horizontalAxisView()._scaleModel._setDomainPadding(new List<double>() { EmbeddedArrays.GetDouble(27), EmbeddedArrays.GetDouble(27) });
            }
        }

        protected override void LayoutCore(IChartRenderer canvas, IRectangle layoutRect, IRenderContext context)
        {
            // Cleared first so points placed by an earlier layout are not kept alongside the ones
            // placed below.
            this._visualViews.Clear();
            this._setBackgroundRectangle(layoutRect);
            // Layout only proceeds when the definition's coordinate system resolves to a view that
            // is an ICartesianSystemContainer. Otherwise nothing is placed, _visualViews stays
            // empty and the bounds are not updated.
            var coordinateSystemView = this._getLayoutView()._coordinateSystemView(_definition.coordinateSystemDefinition);
            if (coordinateSystemView != null)
            {
                if (coordinateSystemView is ICartesianSystemContainer)
                {
                    // The text style is set inside the beginTransform/restoreTransform pair that
                    // wraps all the measuring and placement below.
                    canvas.beginTransform();

                    StyleBuilder._clearTextStyle(canvas);
                    StyleBuilder._applyAllStyle(canvas, this.GetTextStyle());
                    var horizontalAixs = this._horizontalAxisView();
                    // Holds one BarGroupLayout per distinct Group value, in order of first
                    // appearance. Each of them holds one SeriesLayoutItem per distinct x
                    // dimension.
                    var multiLevelCategories = new List<BarGroupLayout>();
                    foreach (CartesianGroupView seriesGroupView in this.GetGroupViews())
                    {
                        // The hit item argument is not used; the handler only collects the point
                        // views of each series.
                        seriesGroupView._traverseCartesianSeriesView<IHitItem>(new Handler2<ICartesianSeriesView, IHitItem>((seriesView, hitItem) =>
                        {
                            var groupByField = seriesView._getCartesianSeriesDataModel()._detailValue();
                            // Series without a detail value fall into Group.None; otherwise the
                            // definition's group is converted through int to the Group enum.
                            var group = groupByField != null ? (Group)(int)groupByField._definition()._group : Group.None;
                            var index = multiLevelCategories.FindIndex(c => c.Group == group);
                            BarGroupLayout categoryItem;
                            if (index == -1)
                            {
                                // ComputeMinimumGap scans every point of every group, and it runs
                                // once for each new Group bucket rather than once per layout.
                                categoryItem = new BarGroupLayout(this.ComputeMinimumGap(), group, new List<SeriesLayoutItem>());
                                multiLevelCategories.Add(categoryItem);
                            }
                            else
                            {
                                categoryItem = multiLevelCategories[index];
                            }

                            foreach (var pointView in seriesView._getCartesianPointViews())
                            {
                                var point = pointView as SymbolDataPoint;
                                var dimension = point._getXDimensionValue();
                                // Categories are matched by reference on the dimension object, so
                                // two distinct but equal-valued dimension objects produce separate
                                // items.
                                var categoryIndex = categoryItem.Items.FindIndex(c => (object)c.Definition == (object)dimension);
                                if (categoryIndex == -1)
                                {
                                    var category = new SeriesLayoutItem(dimension, new List<SymbolDataPoint>() { point }, new List<ISize>());
                                    categoryItem.Items.Add(category);
                                }
                                else
                                {
                                    var queryCategory = categoryItem.Items[categoryIndex];
                                    queryCategory.Entries.Add(point);
                                }
                            }
                        }), null);
                    }

                    // Holds the tallest category height: a stacked category adds up its marker
                    // heights, any other takes its largest one. For a stack of heights 10 and 12
                    // beside a clustered category of 8 and 15, the result is max(22, 15) = 22.
                    var horizontalMeasurement = 0.0;
                    foreach (var categoryItem in multiLevelCategories)
                    {
                        foreach (var categoryGroup in categoryItem.Items)
                        {
                            var totalSize = 0.0;
                            foreach (var point in categoryGroup.Entries)
                            {
                                // Every point is measured against a square of the same constant
                                // size. Its size goes into Markers at the same index as the point
                                // in Entries, and the placement loops rely on that pairing.
                                var size =
                                    point._measure(canvas, GeometryFactory.buildSize(EmbeddedArrays.GetDouble(31), EmbeddedArrays.GetDouble(31)))._size;
                                if (categoryItem.Group == Group.Stack)
                                {
                                    totalSize += size.height;
                                }
                                else
                                {
                                    totalSize = Math.Max(totalSize, size.height);
                                }

                                categoryGroup.Markers.Add(size);
                            }

                            horizontalMeasurement = Math.Max(horizontalMeasurement, totalSize);
                        }
                    }

                    // The band keeps the layout rectangle's horizontal extent and is centered
                    // vertically. With top 0, height 100 and a measurement of 40, top becomes 30
                    // and height 40, so the bottom used as the baseline is at 70.
                    var categoryRect = layoutRect.clone();
                    categoryRect.top += (categoryRect.height - horizontalMeasurement) / 2;
                    categoryRect.height = horizontalMeasurement;

                    // The plot-level y offset defaults to 0 and applies to points without their
                    // own yOffset. It is subtracted from y, so a positive offset lifts markers
                    // upward.
                    var baseLineY = this._getYOffset().HasValue ? (double)this._getYOffset().Value : 0.0;
                    foreach (var categoryItem in multiLevelCategories)
                    {
                        foreach (var categoryGroup in categoryItem.Items)
                        {
                            if (categoryGroup.Entries.Count <= 0)
                            {
                                continue;
                            }

                            // The whole category's x position comes from its first point, mapped
                            // through the group's x scale value and then the horizontal scale.
                            // Categories whose value is missing or NaN are not placed, and their
                            // points are not added to _visualViews.
                            var firstPoint = categoryGroup.Entries[0];
                            var group = firstPoint._getCartesianSeriesView()._getCartesianGroupView();
                            var value = horizontalAixs._scaleModel._value(
                                group._getXScaleValue(firstPoint));
                            if (!value.HasValue || double.IsNaN(value.Value))
                            {
                                continue;
                            }

                            var baseLinePoint = GeometryFactory.buildPoint((double)value.Value, categoryRect.bottom);
                            // Stacked: each marker is centered on x with its bottom at the
                            // baseline, then the baseline moves up by its height. At x 50 and
                            // bottom 70 with heights 10 and 12 and offset 0, the first rectangle
                            // spans y 60 to 70 and the second y 48 to 60.
                            if (categoryItem.Group == Group.Stack)
                            {
                                var points = categoryGroup.Entries;
                                for (var pointIndex = 0; pointIndex < points.Count; pointIndex++)
                                {
                                    var point = points[pointIndex];
                                    var labelBaseLineY = point.yOffset.HasValue ? (double)point.yOffset.Value : baseLineY;
                                    var size = categoryGroup.Markers[pointIndex];
                                    point._setRect(GeometryFactory.buildRectangle(
                                        baseLinePoint.x - size.width / 2,
                                        baseLinePoint.y - size.height - labelBaseLineY,
                                        size.width,
                                        size.height));
                                    point._layout(canvas, context);
                                    baseLinePoint.y -= size.height;
                                    this._visualViews.Add(point);
                                }
                            }
                            else
                            {
                                // Clustered: the row is as wide as all markers plus one
                                // _categorySpace between each pair, and it is centered on x. Each
                                // marker is centered vertically within the tallest marker's band
                                // above the baseline. With widths 10 and 20 and space s, the total
                                // is 30 + s; the first starts at x - (30 + s) / 2, the second 10 +
                                // s further right.
                                var horizontalSpace = 0.0;
                                var totalHeight = 0.0;
                                foreach (var size in categoryGroup.Markers)
                                {
                                    horizontalSpace += size.width;
                                    totalHeight = Math.Max(totalHeight, size.height);
                                }

                                horizontalSpace += (categoryGroup.Entries.Count - 1) * this._categorySpace;
                                var startX = baseLinePoint.x - horizontalSpace / 2;
                                var points = categoryGroup.Entries;
                                for (var pointIndex = 0; pointIndex < points.Count; pointIndex++)
                                {
                                    var point = points[pointIndex];
                                    var scaleLabelBaseLineY = point.yOffset.HasValue ? (double)point.yOffset.Value : baseLineY;
                                    var size = categoryGroup.Markers[pointIndex];
                                    point._setRect(GeometryFactory.buildRectangle(
                                        startX,
                                        (baseLinePoint.y - totalHeight) + (totalHeight - size.height) / 2 - scaleLabelBaseLineY,
                                        size.width,
                                        size.height));
                                    point._layout(canvas, context);
                                    startX += size.width + this._categorySpace;
                                    this._visualViews.Add(point);
                                }
                            }
                        }
                    }

                    // The bounds become the centered band even when no category could be placed.
                    this.SetBounds(categoryRect);
                    canvas.restoreTransform();
                }
            }
        }

        /// <summary>
        /// Renders points straight from the series views rather than from _visualViews, so points
        /// skipped during layout are still passed to their own _render.
        /// </summary>
        protected override void RenderCore(IChartRenderer canvas, IRenderContext layout)
        {
            canvas.beginTransform();
            StyleBuilder._clearTextStyle(canvas);
            StyleBuilder._applyAllStyle(canvas, this.GetTextStyle());

            var seriesGroupViews = this.GetGroupViews();
            foreach (CartesianGroupView seriesGroupView in seriesGroupViews)
            {
                seriesGroupView._traverseCartesianSeriesView<IHitItem>(new Handler2<ICartesianSeriesView, IHitItem>((seriesView, hitItem) =>
                {
                    foreach (var point in seriesView._getCartesianPointViews())
                    {
                        point._render(canvas, layout);
                    }
                }), null);
            }

            canvas.restoreTransform();
        }

        protected IStyle2 GetTextStyle()
        {
            if (_canvasTextStyle == null)
            {
                // Built on first use from two resource strings with the first two arguments null,
                // then cached for the lifetime of this instance.
                _canvasTextStyle = StyleBuilder._buildTextStyle(null, null, ResourceStrings.LookupString("", 62513), ResourceStrings.LookupString("", 63312));
            }

            return _canvasTextStyle;
        }

        /// <summary>
        /// Returns the smallest x-scale distance between consecutive points, in the order groups,
        /// series and points are visited. Missing scale values count as 0. Because previous is
        /// never reset, the first point of a series is compared with the last point of the series
        /// before it.
        /// </summary>
        protected double ComputeMinimumGap()
        {
            var number = EmbeddedArrays.GetDouble(2);
            SymbolDataPoint previous = null;
            foreach (CartesianGroupView seriesGroupView in GetGroupViews())
            {
                foreach (var seriesView in seriesGroupView._getCartesianSeriesViews())
                {
                    foreach (var pointView in seriesView._getCartesianPointViews())
                    {
                        var current = pointView as SymbolDataPoint;
                        var dist = EmbeddedArrays.GetDouble(2);
                        var dimensionValue = seriesGroupView._getXScaleValue(current);
                        var dimension = dimensionValue.HasValue ? (double)dimensionValue.Value : 0;
                        // For the very first point, the candidate is twice its distance above the
                        // axis minimum. If it is not above the minimum, the candidate stays at the
                        // starting constant. With minimum 0 and points at 1, 3 and 4, the
                        // candidates are 2, 2 and 1.
                        if (previous == null)
                        {
                            var xMinimum = _horizontalAxisView()._scaleModel._minimum;
                            var xMin = xMinimum.HasValue ? (double)xMinimum.Value : 0;
                            if (dimension > xMin)
                            {
                                dist = (dimension - xMin) * 2;
                            }
                        }
                        else
                        {
                            var previousValue = seriesGroupView._getXScaleValue(previous);
                            var previousDimension = previousValue.HasValue ? (double)previousValue.Value : 0;
                            dist = Math.Abs(dimension - previousDimension);
                        }

                        // Skip NaN
                        var tmpIsNaN = double.IsNaN(dist);
                        // NaN candidates are ignored, while a NaN running value is replaced by the
                        // next valid candidate, so one valid point is enough to give a numeric
                        // result.
                        if (!tmpIsNaN)
                        {
                            if (double.IsNaN(number) || number > dist)
                            {
                                number = dist;
                            }
                        }

                        previous = current;
                    }
                }
            }

            return number;
        }

        public IRectangle _getBackgroundRectangle()
        {
            return this._backgroundRectangle;
        }
    }
}
