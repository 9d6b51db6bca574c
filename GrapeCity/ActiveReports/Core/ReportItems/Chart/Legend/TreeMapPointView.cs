/*
 * Lays out and draws one node of a treemap. The parent assigns each view a layout rectangle.
 * ResetLayoutData then reserves an optional header strip for the label, sorts the children by
 * layout value, collapses hidden children to empty rectangles and hands the rest to
 * layoutChildren. layoutChildren repeatedly asks splitView for the next squarified row or column
 * and recurses through each child's _layout. At draw time, Draw rescales _layoutRectangle into
 * _bounds against the parent's current drawn rectangle. _drawInternal then paints either a leaf
 * rectangle with its label, or a header followed by every visible child.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal partial class TreeMapPointView : PointViewBase3<GroupPointMarker, GroupPointView>, GroupPointView,
        IHierarchicalPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3,
        IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget,
        ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor,
        ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget,
        IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, ISelectableView, IBoundable, IDrawable
    {
        /// <summary>
        /// Wraps only this view; the rendering override flushes it and _hitTest checks points
        /// against it.
        /// </summary>
        private readonly DrawableCollection _drawables;
        private readonly AdornerBuilder _boundsBuilder;

        private bool? _cachedVisible;
        /// <summary>
        /// Label text after its first lookup; an empty string means there is no label, and the text
        /// is not looked up again.
        /// </summary>
        private string _cachedRealValue;
        private ITreeMapLabel _labelView;
        /// <summary>
        /// Drawn rectangle. ResetLayoutData starts it as a copy of the layout rectangle and
        /// _scaleByParent rescales it; shape, containment and the zero-size draw check all use it.
        /// </summary>
        private IRectangle _bounds;
        /// <summary>
        /// Rectangle assigned by the parent's layoutChildren (after spacing), or an empty rectangle
        /// when this view is hidden or filtered.
        /// </summary>
        private IRectangle _layoutRectangle;
        /// <summary>
        /// Children that passed the visibility and filter checks, sorted by descending layout value
        /// and rebuilt on every layout; when empty on a non-root view, the view is drawn as a leaf.
        /// </summary>
        private List<GroupPointView> _visibleChildren;
        /// <summary>
        /// Measured label height times the factor from EmbeddedArrays, taken off the top of the
        /// layout rectangle to give the children's area.
        /// </summary>
        private double _headerHeight;
        /// <summary>
        /// ResetLayoutData clears this and sets it again only if the measured header fits inside
        /// the layout rectangle.
        /// </summary>
        private bool _headerVisible;

        public TreeMapPointView(GroupPointMarker owner, GroupPointView parentView, IHierarchicalPointData keyInfo)
            : base(owner, parentView, keyInfo)
        {
            // Rectangles start empty, so nothing is drawn until a parent assigns a layout
            // rectangle.
            this._boundsBuilder = DefaultAdornerBuilder._getDefaultBuilderCallback();
            this._bounds = GeometryFactory.buildRectangle(0, 0, 0, 0);
            this._layoutRectangle = GeometryFactory.buildRectangle(0, 0, 0, 0);
            this._visibleChildren = new List<GroupPointView>();
            this._headerHeight = 0;
            this._headerVisible = true;

            this._drawables = new DrawableCollection(new IDrawable[] { this });
        }

        private GroupPointMarker PlotDefinition()
        {
            return this._owner;
        }

        public override IShape _shape()
        {
            return ShapeBuilder3._defaultShapeBuilder._BuildRectangleShapeFromRect(this._bounds);
        }

        public GroupPointView _clone()
        {
            // The copy shares owner and model but has no parent; only a cloned drawn rectangle and
            // the visibility flag are carried over, and its layout rectangle stays empty.
            var view = new TreeMapPointView(this._owner, null, this.model);
            view._setRectangle(this._bounds.clone());
            view._visible = this._visible;
            return view;
        }

        public override List<IPoint2> _getAdornerLocations()
        {
            return this.CreateAdornerLocations();
        }

        public void Draw(IChartRenderer r, IRenderContext d)
        {
            // The hover flag is set before drawing and cleared after it, so it is only active
            // while this subtree draws.
            this._drawRenderPointText(d);

            var o = this._owner;
            // Only non-root views are rescaled, and not while hovered, so a hovered view keeps the
            // bounds it already had.
            if (!this._isHover() && o._getRootTreeMapPointView() != null && this.parentPoint != null)
            {
                this._scaleByParent();
            }

            this._drawInternal(r, d, this._getRectangle(), true);
            this._drawResetRenderPointText(d);
        }

        /// <summary>
        /// r2 is the rectangle actually painted; applyTemplateStyle overlays the external style on
        /// the computed one.
        /// </summary>
        public void _drawInternal(IChartRenderer r, IRenderContext d, IRectangle r2, bool applyTemplateStyle = true)
        {
            if (!this._isVisible())
            {
                return;
            }

            // Hidden or filtered children get empty rectangles during layout, so they stop here.
            if (this._bounds.width <= 0 || this._bounds.height <= 0)
            {
                return;
            }

            // Leaf case: a non-root view with no visible children is filled with its style and
            // labelled inside its own rectangle. A root with no visible children draws nothing.
            if (this._visibleChildren.Count <= 0 && this.parentPoint != null)
            {
                var style = this._calculateDrawStyle(d, applyTemplateStyle);
                StyleBuilder._applyAllStyle(r, style);
                r.drawRect(r2.left, r2.top, r2.width, r2.height, null, null);
                if (this._labelView != null)
                {
                    this._labelView.renderByPointRect(r, r2, style);
                }
                return;
            }

            // Header is drawn only with a label, at least one child and a header that fitted.
            // Order matters: the header outline, then a fill over the whole rectangle, then the
            // label text on top. Each transform pair keeps the stroke and fill changes from
            // leaking into later drawing.
            if (this._labelView != null && this._children.Count > 0 && this._headerVisible)
            {
                var headerStyle = this._calculateDrawStyle(d, applyTemplateStyle);
                StyleBuilder._applyAllStyle(r, headerStyle);
                var headerRect = this._calculateHeaderLayoutRect(r2);

                r.beginTransform();
                r.stroke = new ChartColor(ResourceStrings.LookupString("", 58720));
                r.drawRect(headerRect.left, headerRect.top, headerRect.width, headerRect.height, null, null);
                r.restoreTransform();

                r.beginTransform();
                r.fill = new ChartColor(ResourceStrings.LookupString("", 58720));
                r.drawRect(r2.left, r2.top, r2.width, r2.height, null, null);
                r.restoreTransform();

                this._labelView.renderByHeaderRect(r, headerRect, headerStyle);
            }

            // Children are rendered after the header and fill so they paint over the parent's
            // background.
            foreach (var child in this._visibleChildren)
            {
                child._render(r, d);
            }
        }

        public bool _cutOff()
        {
            return false;
        }

        /// <summary>
        /// Maps this view's layout rectangle from the parent's layout space into the parent's drawn
        /// rectangle. Example: parent layout (0,0,100,50), parent bounds (10,20,200,100) and own
        /// layout (50,0,50,25) give left 10+50*200/100=110, top 20, width 100 and height 50.
        /// </summary>
        public void _scaleByParent()
        {
            var rectangle = this.parentPoint._getLayoutRectangle();
            var r = this.parentPoint._getRectangle();
            var left = r.left + (this._layoutRectangle.left - rectangle.left) * r.width / rectangle.width;
            var top = r.top + (this._layoutRectangle.top - rectangle.top) * r.height / rectangle.height;
            var height = this._layoutRectangle.height * r.height / rectangle.height;
            var width = this._layoutRectangle.width * r.width / rectangle.width;
            // A zero-size parent layout with a zero-size child gives 0/0, which is NaN; bounds are
            // then left unchanged.
            if (!double.IsNaN(width))
            {
                if (!double.IsNaN(height))
                {
                    this._bounds = GeometryFactory.buildRectangle(left, top, width, height);
                }
            }
        }

        /// <summary>
        /// Picks one of six styles: hovered or not, crossed with no selection in the plot, this
        /// view or an ancestor selected, or something else selected. A point inside a selected
        /// group is styled as selected.
        /// </summary>
        public override IStyle2 _calculateStyle(IRenderContext context)
        {
            var scheme = this.GetColorBuilder();
            if (this._isHover())
            {
                return this.HasPlotSelection() ? (this._isSelfOrParentSelected() ? scheme._buildSelectedHoverPointStyle(this, context.apiSelectedStyle) : scheme._buildUnselectedHoverPointStyle(this)) : scheme._buildHoverPointStyle(this);
            }
            return this.HasPlotSelection() ? (this._isSelfOrParentSelected() ? scheme._buildSelectedPointStyle(this, context.apiSelectedStyle) : scheme._buildUnselectedPointStyle(this)) : scheme._buildPointStyle(this);
        }

        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer p1, IRenderContext p2)
        {
            // Nothing is drawn without a data root or when this view or any ancestor is hidden.
            if (this.model.GetRoot() == null || !this._isVisible())
            {
                return;
            }
            // When the context is marked ignored, selected, hovered or floated views are skipped
            // here.
            if (p2._ignored && (this._isSelected() || this._isHover() || this._floated))
            {
                return;
            }
            p1.beginTransform();
            this._drawables._flush(p1, p2);
            p1.restoreTransform();
        }

        protected override IHierarchicalPointView CreateChildView(IHierarchicalPointData p1)
        {
            // Data below depth 1 with a null key gets no view.
            if (p1._depth() > 1 && p1.Key == null)
            {
                return null;
            }
            return new TreeMapPointView(this._owner, this, p1);
        }

        protected ITreeMapLabel CreateLabel()
        {
            var text = this.getLabelText();
            // Empty text yields no label, which disables header measuring and label drawing.
            return !string.IsNullOrEmpty(text) ? new TreeMapPointLabel(this, text) : null;
        }

        protected override void ResetLayoutData(IChartRenderer p1, IRenderContext p2)
        {
            // Each layout starts from the assigned rectangle with no header and no visible
            // children, so stale results from a previous pass cannot survive.
            this._bounds = this._layoutRectangle.clone();
            this._visibleChildren = new List<GroupPointView>();
            this._headerHeight = 0;
            this._headerVisible = false;
            bool showH = this.PlotDefinition()._getTreeMapPlotDefinition()._getHeaderPolicy()._getHeaderVisible();
            this._cachedVisible = null;

            // An empty rectangle or hidden parent collapses the whole subtree: every child gets an
            // empty rectangle and lays out recursively, so grandchildren collapse too.
            if (this._layoutRectangle.width <= 0 || this._layoutRectangle.height <= 0 ||
                (this.parentPoint != null && !this.parentPoint._isVisible()))
            {
                foreach (var item in this._children)
                {
                    var child = item as GroupPointView;
                    child._setLayoutRectangle(GeometryFactory.buildRectangle(0, 0, 0, 0));
                    child._layout(p1, p2);
                }
                return;
            }

            if (this._children.Count <= 0)
            {
                return;
            }

            var contentRect = this._layoutRectangle.clone();

            // Header space is reserved only when the header policy allows it and a label exists.
            // If the measured height exceeds the rectangle, the header is hidden but contentRect
            // still shrinks to a negative height, so every child is collapsed below.
            if (showH && this._labelView != null)
            {
                var labelRect = this._layoutRectangle;
                var computedSize = this._labelView._measureSize(p1, labelRect.width);
                this._headerHeight = computedSize.height * EmbeddedArrays.GetDouble(45);
                this._headerVisible = this._headerHeight <= labelRect.height;
                contentRect = GeometryFactory.buildRectangle(labelRect.left, labelRect.top + this._headerHeight, labelRect.width, labelRect.height - this._headerHeight);
            }

            if (contentRect.height > 0)
            {
                var layoutPolicy = this._owner._getPointViewLayoutPolicy();
                var visibility = this._owner._getPointVisibilityPolicy();
                double totalValue = 0;

                // Sorts a sliced copy so _children keeps its order; the comparator puts larger
                // layout values first, which splitView needs so that the first item of each strip
                // is the largest.
                foreach (var item in ArrayExtensions.SortWith<IHierarchicalPointView>(
                    ArrayExtensions.slice<IHierarchicalPointView>(this._children),
                    (s0, s1) => layoutPolicy._getLayoutVisualValue(s1) - layoutPolicy._getLayoutVisualValue(s0)))
                {
                    var child = item as GroupPointView;
                    // Rejected children still get an empty rectangle and a layout pass so their
                    // own subtrees collapse; only accepted children add to totalValue.
                    if (visibility._shouldVisible(child) && !layoutPolicy._shouldFilter(child))
                    {
                        this._visibleChildren.Add(child);
                        totalValue += layoutPolicy._getLayoutVisualValue(child);
                        continue;
                    }
                    child._setLayoutRectangle(GeometryFactory.buildRectangle(0, 0, 0, 0));
                    child._layout(p1, p2);
                }

                if (this._visibleChildren.Count > 0)
                {
                    this.layoutChildren(p1, p2, contentRect, totalValue, this._visibleChildren, layoutPolicy);
                }
                else
                {
                    // With every child rejected there is nothing to head, so the header is hidden.
                    this._headerVisible = false;
                }
                return;
            }

            foreach (var item in this._children)
            {
                var child = item as GroupPointView;
                child._setLayoutRectangle(GeometryFactory.buildRectangle(0, 0, 0, 0));
                child._layout(p1, p2);
            }
        }

        protected override List<IPoint2> CreateAdornerLocations()
        {
            return this._boundsBuilder._buildAdornerLocations(this);
        }

        /// <summary>
        /// Builds one strip of a squarified layout starting at index start. On a wide rectangle it
        /// builds a full-height column at the left edge, stacked top to bottom; otherwise it builds
        /// a full-width row along the top, running left to right. It adds items one at a time while
        /// the first item's aspect ratio moves closer to 1 and stops at the first item that does
        /// not improve it.
        /// </summary>
        private List<IRectangle> splitView(IRectangle parentRect, double scale, int start, List<GroupPointView> childPointViews, HierarchicalLayoutPolicyBase layoutPolicy)
        {
            var innerRects = new List<IRectangle>();
            double innerSum = 0;
            double bestRatio = 0;

            for (int index = start; index < childPointViews.Count; ++index)
            {
                var view = childPointViews[index];
                innerSum += layoutPolicy._getLayoutVisualValue(view);

                if (parentRect.height < parentRect.width)
                {
                    // Example: a 60×40 rectangle, values 12, 8 and 4, scale 100. One item gives
                    // column width 1200/40=30, first height 40 and ratio 1.33. Two items give
                    // width 50, first height 24 and ratio 2.08, which is worse, so the strip is
                    // one 30×40 rectangle.
                    var columnWidth = innerSum * scale / parentRect.height;
                    var firstHeight = layoutPolicy._getLayoutVisualValue(childPointViews[start]) * scale / columnWidth;
                    // The ratio is always at least 1, so its distance from 1 measures how far the
                    // first item is from a square.
                    var ratio = firstHeight > columnWidth ? firstHeight / columnWidth : columnWidth / firstHeight;
                    // bestRatio is 0 only on the first pass, so a strip always holds at least one
                    // item.
                    if (bestRatio != 0 && !(MathHelper.abs(ratio - 1) < MathHelper.abs(bestRatio - 1)))
                    {
                        break;
                    }
                    bestRatio = ratio;
                    // The strip is rebuilt from scratch for each accepted item count, because
                    // adding an item changes the column width of every item.
                    ArrayExtensions.setLength(innerRects, 0);

                    for (var rectangleIndex = start; rectangleIndex <= index; rectangleIndex += 1)
                    {
                        var itemHeight = layoutPolicy._getLayoutVisualValue(childPointViews[rectangleIndex]) * scale / columnWidth;
                        IRectangle tRect1;
                        if (rectangleIndex == start)
                        {
                            tRect1 = GeometryFactory.buildRectangle(parentRect.left, parentRect.top, columnWidth, firstHeight);
                        }
                        else
                        {
                            // Each later rectangle sits directly below the previous one in the
                            // column.
                            tRect1 = GeometryFactory.buildRectangle(innerRects[rectangleIndex - start - 1].left, innerRects[rectangleIndex - start - 1].bottom, columnWidth, itemHeight);
                        }
                        innerRects.Add(tRect1);
                    }
                }
                else
                {
                    var rowHeight = innerSum * scale / parentRect.width;
                    var firstWidth = layoutPolicy._getLayoutVisualValue(childPointViews[start]) * scale / rowHeight;
                    var ratio = rowHeight > firstWidth ? rowHeight / firstWidth : firstWidth / rowHeight;
                    if (bestRatio != 0 && !(MathHelper.abs(ratio - 1) < MathHelper.abs(bestRatio - 1)))
                    {
                        break;
                    }
                    bestRatio = ratio;
                    ArrayExtensions.setLength(innerRects, 0);

                    for (var rectangleIndex = start; rectangleIndex <= index; rectangleIndex += 1)
                    {
                        var itemWidth = layoutPolicy._getLayoutVisualValue(childPointViews[rectangleIndex]) * scale / rowHeight;
                        IRectangle tRect1;
                        if (rectangleIndex == start)
                        {
                            tRect1 = GeometryFactory.buildRectangle(parentRect.left, parentRect.top, firstWidth, rowHeight);
                        }
                        else
                        {
                            // Each later rectangle sits directly to the right of the previous one
                            // in the row.
                            tRect1 = GeometryFactory.buildRectangle(innerRects[rectangleIndex - start - 1].right, innerRects[rectangleIndex - start - 1].top, itemWidth, rowHeight);
                        }
                        innerRects.Add(tRect1);
                    }
                }
            }

            return innerRects;
        }

        private IRectangle _calculateHeaderLayoutRect(IRectangle layoutRect)
        {
            var newRec = layoutRect.clone();
            // Scales the header height from layout space to the drawn rectangle: header 20, layout
            // height 100 and drawn height 150 give 30. A zero layout height gives 0 instead of
            // dividing by zero.
            newRec.height = this._layoutRectangle.height == 0 ? 0 : this._headerHeight * newRec.height / this._layoutRectangle.height;
            return newRec;
        }

        private void layoutChildren(IChartRenderer p1, IRenderContext p2, IRectangle contentRect, double totalValue, List<GroupPointView> children, HierarchicalLayoutPolicyBase layoutPolicy)
        {
            var rect = contentRect.clone();
            // Area per unit of value: a 60×40 content rectangle with a total of 24 gives 100, so a
            // value of 12 gets 1200 square units.
            var scale = rect.width * rect.height / totalValue;
            var index = 0;

            // Each pass places one strip and lays out its children recursively; index advances by
            // the strip's size, and the loop ends when every child is placed or no area is left.
            while (index < children.Count && !RectangleHelper._isEmpty(rect))
            {
                var rects = this.splitView(rect, scale, index, children, layoutPolicy);
                foreach (var innerRect in rects)
                {
                    // Spacing is applied per child against the whole content rectangle, while the
                    // strip geometry and the remainder use the unspaced rectangles.
                    var layoutRect = this.CalculateLayoutRect(innerRect, contentRect);
                    children[index]._setLayoutRectangle(layoutRect);
                    children[index]._layout(p1, p2);
                    index += 1;
                }
                var usedRect = RectangleHelper._unionOfRectangles(ArrayExtensions.toArray<IRectangle>(rects));
                rect = this.remainingRect(usedRect, rect);
            }
        }

        /// <summary>
        /// A strip as wide as the rectangle (within the EmbeddedArrays tolerance) was a top row, so
        /// the remainder lies below it; otherwise it was a left column and the remainder lies to
        /// its right. For example, 30×40 used out of 60×40 at the origin leaves (30,0,30,40).
        /// </summary>
        private IRectangle remainingRect(IRectangle usedRect, IRectangle rect)
        {
            if (MathHelper.abs(usedRect.width - rect.width) <= EmbeddedArrays.GetDouble(91))
            {
                return GeometryFactory.buildRectangle(usedRect.left, usedRect.bottom, usedRect.width, rect.bottom - usedRect.bottom);
            }
            return GeometryFactory.buildRectangle(usedRect.right, usedRect.top, rect.right - usedRect.right, usedRect.height);
        }

        private IRectangle CalculateLayoutRect(IRectangle pointRect, IRectangle rect)
        {
            var policy = (this._getPlotView() as GroupPointMarker)._getPointSpacePolicy();
            // Without a spacing policy the strip rectangle is used as is.
            return ((policy != null) ? policy._calcTreeMapPointLayoutRectangleWithSpace(pointRect, rect) : pointRect);
        }

        private string getLabelText()
        {
            if (this._cachedRealValue == null)
            {
                var label = this.CreateDataLabel();
                this._cachedRealValue = label != null ? label.Text : "";
            }
            return this._cachedRealValue;
        }

        private void _drawRenderPointText(IRenderContext d)
        {
            // Sets the hovered flag only for a hovered, labelled view with children.
            if (!this._isHover() || this._labelView == null || this._children.Count <= 0) return;
            d._hovered = true;
        }

        private void _drawResetRenderPointText(IRenderContext d)
        {
            // Clears the flag for any labelled view with children, hovered or not.
            if (this._labelView == null || this._children.Count <= 0) return;
            d._hovered = false;
        }

        private IStyle2 _calculateDrawStyle(IRenderContext context, bool applyTemplateStyle = true)
        {
            var style = this._calculateStyle(context);
            if (applyTemplateStyle)
            {
                // The external style is applied on top of the computed state style, so its
                // settings take precedence where it sets them.
                StyleBuilder._applyAllStyle(style, this._externalStyle);
            }
            return style;
        }

        public GroupPointView _getParentPointView()
        {
            return this.parentPoint;
        }

        public IRectangle _getLayoutRectangle()
        {
            return this._layoutRectangle;
        }

        public void _setLayoutRectangle(IRectangle rect)
        {
            this._layoutRectangle = rect;
            // Both rectangle setters reset adorner locations so they are rebuilt from the new
            // geometry.
            this.ResetAdornerLocations();
        }

        public bool _showHeader()
        {
            return this._headerVisible;
        }

        /// <summary>
        /// Walks up the parent chain, so any selected ancestor counts.
        /// </summary>
        public bool _isSelfOrParentSelected()
        {
            if (this._isSelected())
            {
                return true;
            }
            if (this.parentPoint != null)
            {
                return this.parentPoint._isSelfOrParentSelected();
            }
            return false;
        }

        public IRectangle _calculateContentRectangle()
        {
            var rect = this._layoutRectangle;
            var headerHeight = this._headerHeight;
            // Subtracts the last measured header height, which stays set even when the header was
            // judged not to fit.
            return GeometryFactory.buildRectangle(rect.left, rect.top + headerHeight, rect.width, rect.height - headerHeight);
        }

        public IRectangle _getRectangle()
        {
            return this._bounds;
        }

        public void _setRectangle(IRectangle rect)
        {
            this._bounds = rect;
            this.ResetAdornerLocations();
        }

        public override void _afterApplyConditionFormattingRules()
        {
            // The label view is null until this runs, so layout measures no header before
            // conditional formatting has been applied.
            this._labelView = this.CreateLabel();
        }

        public override bool _isVisible()
        {
            // Visibility cascades: a hidden ancestor hides the whole subtree, whatever this view's
            // own settings say.
            if (this.parentPoint != null && !this.parentPoint._isVisible())
            {
                return false;
            }
            if (!this._isPointVisible())
            {
                return false;
            }
            return base._isVisible();
        }

        public override IHitTestResult _hitTest(IPoint2 point, int zKey, IPredicate<IHitTestResult> predicate)
        {
            // Rejects points on other z-levels or outside this view before any child is tested.
            if (this._zLevel != zKey || !this._drawables.contains(point))
            {
                return null;
            }
            // Children are tested first, so the deepest view under the point wins over its group.
            foreach (var child in this._children)
            {
                var result = child._hitTest(point, zKey, predicate);
                if (result != null)
                {
                    return result;
                }
            }
            var covering = this.CreatePointView(point, null);
            // The predicate can veto this view's own result, but not a result already returned by
            // a child.
            if (predicate != null && !predicate.predicate(covering))
            {
                return null;
            }
            return covering;
        }

        public override ITextElement dataLabel
        {
            get { return this._labelView as ITextElement; }
        }

        public override IInterfaceQueryable queryInterface(string iid)
        {
            // This interface id returns the label view, which is null when there is no label text.
            if (iid == "GrapeCity.ActiveReports.ReportItems.Chart.TreeMapLabelView")
            {
                return this._labelView;
            }
            return base.queryInterface(iid);
        }

        public override bool _contains(double x, double y)
        {
            var p = GeometryFactory.buildPoint(x, y);
            // Containment uses the drawn, rescaled bounds rather than the layout rectangle.
            return this._bounds.contains(p);
        }
    }
}
