/*
 * Defines a chart text label and the helpers that decide which labels overlap. A label builds its
 * text view on first use and reports a rotated rectangle taken from that view; hit testing, the
 * `shapes` list and the overlap checks all use that rectangle. Resolvers record their decision in
 * each label's nullable overlap flag through `_setOverlap`. The scans in `OverlapResolverBase`
 * compare a label only against other labels whose flag is exactly false. `SetOverlapResolver` sets
 * every flag to false, `_resetOverlap` sets every flag back to null, and `LabelBounds` only stores
 * four edges.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// Label that is built once from its text content and options; subclasses supply the overflow
    /// mode, the text style, the text format and one optional horizontal alignment through the
    /// abstract members below.
    /// </summary>
    abstract class ChartTextLabel<TOwner, TOptions>: ChartElementBase2<TOwner>, ILabelView, IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2, ITextElement, IShapesContainer where TOwner: IView, IChartElement3 where TOptions: ILabelTemplate {
        private ITextView textView;
        /// <summary>
        /// Rotation for drawing and for the rotated bounds; null counts as 0 in `_rotatedRectangle`
        /// and means no rotation when rendering.
        /// </summary>
        private double? textAngle;
        private IPoint2 textLocation;
        private IStyle2 textStyle;
        /// <summary>
        /// Lazily made copy of `textStyle`, passed to the text view beside the original.
        /// </summary>
        private IStyle2 clonedTextStyle;
        /// <summary>
        /// Tri-state overlap flag: null after `_resetOverlap`, false after `SetOverlapResolver`.
        /// Other labels' scans only test this label when the flag is exactly false.
        /// </summary>
        private bool? overlap;
        private IPoint2 startPoint;
        private IPoint2 endPoint;
        private string labelText;
        protected readonly TOptions LabelOptions;
        protected abstract GrapeCity.DataVisualization.Options.TextOverflow _textOverflow();
        protected abstract GrapeCity.DataVisualization.Options.HAlign? __n061561183fa6cbfe57e03444();
        protected abstract IStyle2 CreateTextStyle();
        protected abstract IColor GetTextFormat();
        /// <summary>
        /// The text is copied from `content` once, here, so later changes to the content object do
        /// not reach this label.
        /// </summary>
        public ChartTextLabel(TOwner owner, ITextContent content, TOptions options): base(owner) {
            __text = content.Text;
            LabelOptions = options;
        }
        public IPoint2 _startPoint {
            get {
                return startPoint;
            }
            set {
                startPoint = value;
            }
        }

        public IPoint2 _endPoint {
            get {
                return endPoint;
            }
            set {
                endPoint = value;
            }
        }

        public string __text {
            get {
                return labelText;
            }
            private set {
                labelText = value;
            }
        }

        public void _layoutLabel(IChartRenderer renderer, IRenderContext context) {
        }
        public RotatedRectangle _rectangleShape() {
            return _rotatedRectangle();
        }
        /// <summary>
/// 获取文本的角度
/// </summary>
/// <returns></returns>
        public double? _getTextAngle() {
            return textAngle;
        }
        /// <summary>
/// 设置文本角度
/// </summary>
        public void _setTextAngle(double? angle) {
            textAngle = angle;
        }
        /// <summary>
/// 获取文本位置
/// </summary>
/// <returns></returns>
        public IPoint2 _getTextLocation() {
            return textLocation;
        }
        /// <summary>
/// 设置文本位置
/// </summary>
        public void _setTextLocation(IPoint2 location) {
            textLocation = location;
        }
        /// <summary>
/// 获取旋转后的矩形
/// </summary>
/// <returns></returns>
        public RotatedRectangle _rotatedRectangle() {
            // Uses the text view's laid-out rectangle, so this gives useful bounds only after
            // `_layout` has run. The centre, width and height are reused and only the angle is
            // added.
            IRectangle rectangle = _textView()._getRectangle();
            var centerX = rectangle.center.x;
            var centerY = rectangle.center.y;
            var width = rectangle.width;
            var height = rectangle.height;
            // A null angle becomes 0; for example, a 40 by 12 rectangle centred at (100, 50) with
            // no angle gives an axis-aligned box at the same place.
            return new RotatedRectangle(centerX, centerY, width, height, _getTextAngle() == null ? 0 : _getTextAngle().Value);
        }
        public IRotatedRectShape _getRotatedRectangle() {
            return _rotatedRectangle();
        }
        protected virtual GrapeCity.DataVisualization.Options.HAlign GetDefaultHAlign() {
            return GrapeCity.DataVisualization.Options.HAlign.Center;
        }
        /// <summary>
        /// Calls `CreateTextStyle` only on the first call and returns the same instance afterwards.
        /// </summary>
        protected IStyle2 GetTextStyle() {
            if(textStyle == null) {
                textStyle = CreateTextStyle();
            }
            return textStyle;
        }
        private IStyle2 GetClonedTextStyle() {
            if(clonedTextStyle == null) {
                // The clone is made from `GetTextStyle()`, so the original style is created first
                // if needed.
                var style = StyleCloner._styleCloneMaker._cloneOf(GetTextStyle());
                clonedTextStyle = style;
            }
            return clonedTextStyle;
        }
        /// <summary>
        /// Equal padding of 2 on all four sides of the text.
        /// </summary>
        protected PaddingOption CreatePadding() {
            var padding = 2d;
            return PaddingBuilder._buildPadding(padding, padding, padding, padding);
        }
        public ITextView _textView() {
            // The view is built once and then reused. The text, the styles, the padding and the
            // results of the abstract hooks are fixed at that moment, and the vertical alignment
            // is always Baseline.
            if(textView == null) {
                textView = new TextLabelShape(this, __text, _textOverflow(), CreatePadding(), GetDefaultHAlign(), GrapeCity.DataVisualization.Options.VAlign.Baseline, GetTextStyle(), GetClonedTextStyle(), __n061561183fa6cbfe57e03444(), null);
            }
            return textView;
        }
        public virtual IMeasureResult _measure(IChartRenderer renderer, ISize size) {
            // Measuring runs inside its own transform scope with the text style cleared, so style
            // and transform state from earlier drawing cannot change the measured size.
            // `restoreTransform` must stay paired with `beginTransform`.
            renderer.beginTransform();
            StyleBuilder._clearTextStyle(renderer);
            var result = _textView()._measure(renderer, size);
            renderer.restoreTransform();
            return result;
        }
        protected virtual void LayoutTextView(IChartRenderer renderer, IRectangle rectangle, IRenderContext context) {
            _textView()._layout(renderer, rectangle, context);
        }
        /// <summary>
        /// Same begin, clear and restore bracket as `_measure`, around the overridable
        /// `LayoutTextView`.
        /// </summary>
        public virtual void _layout(IChartRenderer renderer, IRectangle rectangle, IRenderContext context) {
            renderer.beginTransform();
            StyleBuilder._clearTextStyle(renderer);
            LayoutTextView(renderer, rectangle, context);
            renderer.restoreTransform();
        }
        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context) {
            renderer.beginTransform();
            var location = _getTextLocation();
            var angle = _getTextAngle();
            StyleBuilder._clearTextStyle(renderer);
            // A negative cosine means the angle would draw the text upside down, and in that case
            // the label is turned a further half turn.
            var upsideDown = MathHelper.cos(angle) < 0d;
            ITransformMatrix transform = null;
            // A transform is applied only when both angle and location are set. With an angle of
            // 2.5 radians the cosine is negative, so the rotation is 2.5 − π ≈ −0.64 about the
            // location. An angle of exactly 0 leaves the transform null.
            if(angle != null && location != null) {
                if(upsideDown) {
                    transform = TransformHelper._buildRotateMatrix(angle.Value - MathHelper.PI, location);
                } else if(angle != 0d) {
                    transform = TransformHelper._buildRotateMatrix(angle.Value, location);
                }
            }
            // The transform is reassigned on every render, so a null here clears any rotation left
            // over from a previous frame.
            _textView()._transform = transform;
            _textView()._render(renderer, context);
            renderer.restoreTransform();
        }
        public IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> predicate) {
            // Only labels on exactly the requested z level can be hit.
            if(_zLevel != zLevel) {
                return null;
            }
            var rectangle = _rotatedRectangle();
            if(rectangle != null && GeometryHelper2._shapeContainsPoint(rectangle, point)) {
                // A hit returns a point element typed as LABEL. A non-null predicate can still
                // reject it, and then null is returned as if nothing was hit.
                IHitTestResult result = new ChartPointElement(point, this, this, GrapeCity.DataVisualization.Options.ElementType.LABEL, null);
                if(predicate != null && !predicate.predicate(result)) {
                    return null;
                }
                return result;
            }
            return null;
        }
        /// <summary>
/// 查询是否自动重叠
/// </summary>
/// <returns></returns>
        public bool? _getOverlap() {
            return overlap;
        }
        /// <summary>
/// 设置重叠
/// </summary>
        public void _setOverlap(bool? value) {
            overlap = value;
        }
        public string _getText() {
            return __text;
        }
        public void _translate(double dx, double dy) {
            // Shifts the left and top of the rectangle the text view returns; width and height are
            // not touched here.
            var rectangle = _textView()._getRectangle();
            rectangle.left = rectangle.left + dx;
            rectangle.top = rectangle.top + dy;
        }
        public override bool _isVisible() {
            // A label counts as hidden whenever its owner is hidden, whatever its own visible flag
            // says.
            if(!_owner._isVisible()) {
                return false;
            }
            return base._isVisible();
        }
        public string text {
            get {
                return __text;
            }
        }
        public bool visible {
            get {
                return _visible;
            }
            set {
                _visible = value;
            }
        }
        public IChartElement3 parent {
            get {
                return (IChartElement3)_owner;
            }
        }
        public GrapeCity.DataVisualization.Options.ElementType ElementKind {
            get {
                return GrapeCity.DataVisualization.Options.ElementType.LABEL;
            }
        }
        /// <summary>
        /// Builds a new one-element list on each read, holding the current rotated bounds.
        /// </summary>
        public System.Collections.Generic.List<IShape> shapes {
            get {
                return new System.Collections.Generic.List<IShape>() {_rotatedRectangle()};
            }
        }
        public override IInterfaceQueryable queryInterface(string name) {
            // Only these two query names return the label itself; every other name goes to the
            // base class.
            if(name == "btx" || name == "bui") {
                return this;
            }
            return base.queryInterface(name);
        }
    }

    abstract class OverlapResolverBase: ILabelOverlapResolver {
        public abstract void _applyOverlap(ILabelTraversal traversal);
        /// <summary>
        /// Returns true when the label's rotated bounds intersect any other visible rotatable
        /// label, in any plot view under `root`, whose overlap flag is exactly false. A label with
        /// no bounds yields false.
        /// </summary>
        protected bool ScanLayoutViews(ILayoutRootView root, IRotatableLabelView label) {
            var bounds = label._getRotatedRectangle();
            if(bounds == null) {
                return false;
            }
            var state = new TraverseState();
            foreach(var layoutView in root._getLayoutViews()) {
                layoutView._traversePlotView<IHitItem>((plotView, item) => {
                    var host = plotView._getLayoutView();
                    // Skips a plot view whose own layout view differs from the one being walked
                    // and whose owner view is an `IPlotLayoutView`.
                    if(host != layoutView) {
                        if(host._getOwnerView() is IPlotLayoutView) {
                            return;
                        }
                    }
                    ((ILabelTraversal)plotView)._traverseLabelView<IHitItem>((labelView, hitItem) => {
                        if(!labelView._isVisible() || labelView == label) {
                            return;
                        }
                        if(labelView is IRotatableLabelView) {
                            var other = (IRotatableLabelView)labelView;
                            var otherOverlap = other._getOverlap();
                            // Labels whose flag is null or true are ignored, so only labels
                            // already marked false can block this one.
                            if(otherOverlap != false) {
                                return;
                            }
                            if(GeometryHelper2._whetherIntersect(bounds, other._getRotatedRectangle())) {
                                // Setting `_cancel` on the shared state both records the hit and
                                // is returned at the end.
                                state._cancel = true;
                            }
                        }
                    }, state);
                }, state);
            }
            return state._cancel;
        }
        /// <summary>
        /// Tests the label against the label views inside the given legend views, skipping the
        /// label itself and hidden views.
        /// </summary>
        protected bool ScanLabelViews(System.Collections.Generic.List<ILegendView> legendViews, IRotatableLabelView label) {
            var bounds = label._getRotatedRectangle();
            if(bounds == null) {
                return false;
            }
            var state = new TraverseState();
            foreach(var legendView in legendViews) {
                ((ILabelTraversal)legendView)._traverseLabelView<IHitItem>((labelView, hitItem) => {
                    if(labelView == label) {
                        return;
                    }
                    if(!labelView._isVisible()) {
                        return;
                    }
                    if(labelView is ILegendLabelView) {
                        var legendLabel = (ILegendLabelView)labelView;
                        if(legendLabel._getRectangle() != null) {
                            var rectangle = legendLabel._getRectangle();
                            // Legend rectangles are axis-aligned, so each becomes a rotated
                            // rectangle with angle 0 centred on its midpoint. For left 10, right
                            // 30, top 5 and bottom 15 the centre is (20, 10).
                            if(GeometryHelper2._whetherIntersect(bounds, new RotatedRectangle((rectangle.left + rectangle.right) / 2d, (rectangle.top + rectangle.bottom) / 2d, rectangle.width, rectangle.height, 0d))) {
                                hitItem._cancel = true;
                                return;
                            }
                        }
                    }
                    if(!labelView._isVisible()) {
                        return;
                    }
                    if(labelView is ILegendItemLabelView) {
                        var itemLabel = (ILegendItemLabelView)labelView;
                        if(itemLabel._getRectangle() != null) {
                            var rectangle = itemLabel._getRectangle();
                            if(GeometryHelper2._whetherIntersect(bounds, new RotatedRectangle((rectangle.left + rectangle.right) / 2d, (rectangle.top + rectangle.bottom) / 2d, rectangle.width, rectangle.height, 0d))) {
                                hitItem._cancel = true;
                            }
                        }
                    }
                }, state);
            }
            return state._cancel;
        }
        /// <summary>
        /// True only when the header is present, visible, has a rectangle, and that rectangle
        /// (angle 0) intersects the label's rotated bounds.
        /// </summary>
        protected bool IntersectsShapeView(HeaderView header, IRotatableLabelView label) {
            if(header == null) {
                return false;
            }
            var bounds = label._getRotatedRectangle();
            if(bounds == null) {
                return false;
            }
            if(header._isVisible() && header._getRectangle() != null) {
                var rectangle = header._getRectangle();
                if(GeometryHelper2._whetherIntersect(bounds, new RotatedRectangle((rectangle.left + rectangle.right) / 2d, (rectangle.top + rectangle.bottom) / 2d, rectangle.width, rectangle.height, 0d))) {
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// The same test as `IntersectsShapeView`, made against the footer.
        /// </summary>
        protected bool IntersectsTextView(FooterView footer, IRotatableLabelView label) {
            if(footer == null) {
                return false;
            }
            var bounds = label._getRotatedRectangle();
            if(bounds == null) {
                return false;
            }
            if(footer._isVisible() && footer._getRectangle() != null) {
                var rectangle = footer._getRectangle();
                if(GeometryHelper2._whetherIntersect(bounds, new RotatedRectangle((rectangle.left + rectangle.right) / 2d, (rectangle.top + rectangle.bottom) / 2d, rectangle.width, rectangle.height, 0d))) {
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// Clears the flag to null on every rotatable label so that a new resolving pass starts
        /// undecided; no traversal state is passed.
        /// </summary>
        public virtual void _resetOverlap(ILabelTraversal traversal) {
            traversal._traverseLabelView<IHitItem>((labelView, item) => {
                if(labelView is IRotatableLabelView) {
                    (labelView as IRotatableLabelView)._setOverlap(null);
                }
            }, null);
        }
    }

    /// <summary>
/// 不计算重叠的计算器
/// </summary>
    class SetOverlapResolver: OverlapResolverBase {
        /// <summary>
        /// Marks every rotatable label as not overlapping, which also makes all of them count in
        /// the scans of other resolvers.
        /// </summary>
        public override void _applyOverlap(ILabelTraversal traversal) {
            traversal._traverseLabelView<IHitItem>((labelView, item) => {
                if(labelView is IRotatableLabelView) {
                    (labelView as IRotatableLabelView)._setOverlap(false);
                }
            }, null);
        }
    }

    /// <summary>
    /// Plain holder of four edges set in the constructor; nothing checks that left ≤ right or top ≤
    /// bottom.
    /// </summary>
    class LabelBounds: IEdgesProvider {
        private double left;
        public double Left {
            get {
                return left;
            }
            set {
                left = value;
            }
        }

        private double right;
        public double _right {
            get {
                return right;
            }
            set {
                right = value;
            }
        }

        private double top;
        public double Top {
            get {
                return top;
            }
            set {
                top = value;
            }
        }

        private double bottom;
        public double _bottom {
            get {
                return bottom;
            }
            set {
                bottom = value;
            }
        }

        public LabelBounds(double left, double top, double right, double bottom) {
            Left = left;
            Top = top;
            _right = right;
            _bottom = bottom;
        }
        /// <summary>
        /// The four getters read through the properties, so a value written to a property after
        /// construction is what they return.
        /// </summary>
        public double _getLeft() {
            return Left;
        }
        public double _getTop() {
            return Top;
        }
        public double _getRight() {
            return _right;
        }
        public double _getBottom() {
            return _bottom;
        }
    }
}
