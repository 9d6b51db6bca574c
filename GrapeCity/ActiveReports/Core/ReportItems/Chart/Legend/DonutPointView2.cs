/*
 * Represents one ring segment (annular sector) of a donut or sunburst chart and the tree of child
 * segments below it. `layout` stores the segment's center, outer and inner radius, and start and
 * sweep angles, then samples the arc into point arrays and resets adorner points. Rendering goes
 * through a `DrawableCollection` holding only this view. `Draw` hands off to a temporary polygon
 * while a morph animation runs, and otherwise to this view's own `_drawShape`. The animation
 * methods rewrite the same geometry fields between cached states. Hit testing checks z level,
 * visibility (including ancestors) and a distance-plus-angle containment test.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using CFDir = GrapeCity.DataVisualization.Options.GradientFillDirection;

    internal class DonutPointView2 :
        PointViewBase3<ChartContext2, DataPointView>,
        DataPointView,
        IHierarchicalPointView,
        IPointView2,
        IView,
        IInterfaceQueryable,
        IRenderable,
        IHitTestable,
        IChartElement3,
        IChartElement2,
        IHoverable,
        IAdornerView,
        ISelectionView,
        IIdentifiableView,
        IConditionalFormattingTarget,
        ILegendColorAccessor,
        ILegendShapeAccessor,
        ILegendSizeAccessor,
        ILegendLightnessAccessor,
        ILegendBackgroundColorAccessor,
        IRuleActionSetter,
        IAnimatable,
        IAnnotatable,
        IAnnotationTarget,
        IHitTestable3,
        IAnnotationHost,
        IPlotDefinitionProvider,
        ISelectableView,
        IShapeView,
        IUpdateAnimatedView,
        ICachedShapeView,
        IScaleAnimatedView,
        IRippleShapeView,
        IStateful,
        IShapeDrawer,
        IStyleProvider,
        IDrawable
    {
        /// <summary>
        /// Holds only this view. `queryInterface` returns it for one key, the render override
        /// flushes it, and `_hitTest` asks it for containment.
        /// </summary>
        private readonly DrawableCollection _impl;

        /// <summary>
        /// Set only by `_runUpdateAnimation` when morphing from a point-array cache, and cleared
        /// when progress reaches 1. While it is null, drawing uses this view's own donut shape.
        /// </summary>
        private IPointArrayShape _graphicsShape;
        /// <summary>
        /// Stays at the origin until `layout` or an animation sets it.
        /// </summary>
        private IPoint2 _center = GeometryFactory.buildPoint(0, 0);
        private double _radius;
        private double _innerRadius;
        /// <summary>
        /// Angles are in radians, which `_contains` relies on when it converts them with 180/π.
        /// </summary>
        private double _startAngle;
        private double _sweepAngle;

        public DonutPointView2(
            ChartContext2 owner,
            DataPointView parentPointView,
            IHierarchicalPointData pointData)
            : base(owner, parentPointView, pointData)
        {
            // Wraps this view so the collection's flush and containment work on this segment's own
            // drawing.
            _impl = new DrawableCollection(new IDrawable[] { this });
        }

        public IShapeDrawer _getGraphicsShape()
        {
            if (_graphicsShape != null)
                return _graphicsShape;
            return this;
        }

        public IPoint2 _getCenter()
        {
            return _center;
        }

        public double _getRadius()
        {
            return _radius;
        }

        public double _getInnerRadius()
        {
            return _innerRadius;
        }

        public double _getStartAngle()
        {
            return _startAngle;
        }

        public double _getSweepAngle()
        {
            return _sweepAngle;
        }

        /// <summary>
        /// The external style is applied to the freshly calculated style before it is returned, so
        /// every draw reflects both.
        /// </summary>
        public IStyle2 _getStyle(IRenderContext s)
        {
            var r = _calculateStyle(s);
            ApplyExternalStyle(r);
            return r;
        }

        public void _drawShape(IChartRenderer canvas, IRenderContext s)
        {
            // Every exit path pairs this outer transform with a `restoreTransform`.
            canvas.beginTransform();
            // A null direction, `None`, or a fill that is not a `RadialGradient` all fall through
            // to the plain `drawDonut` at the end.
            CFDir? cfd = _getPlotDefinition()._plotConfigOption.gradientFillDirection;
            double cx = _getCenter().x;
            double cy = _getCenter().y;
            double r = _getRadius();
            double ir = _getInnerRadius();
            StyleBuilder._clearStyle(canvas);
            StyleBuilder._applyStyle(canvas, _getStyle(s));
            double sa = _getStartAngle();
            double sw = _getSweepAngle();
            if (cfd != null)
            {
                if (cfd != CFDir.None && canvas.fill is RadialGradient)
                {
                    // Color stops are recalculated over a radius span. With R2a the span runs from
                    // the inner radius: ir=40 and r=100 give 40..100. Any other direction spans
                    // 0..100.
                    List<IGradientStop> cs = GradientPositions._calcColorStopWithRadius((canvas.fill as IRadialGradient).colorStops, cfd == CFDir.R2a ? ir : 0, r);
                    IPoint2 gradientCenter = GeometryFactory.buildPoint(0.5, 0.5);
                    canvas.fill = new RadialGradient(gradientCenter, 0.5, gradientCenter, 0.5, cs);
                    // A full turn where the outer and inner radii are equal is drawn directly with
                    // the new gradient fill.
                    if (sw >= HashHelper.TwoPi && r == ir)
                    {
                        canvas.drawDonut(cx, cy, r, ir, sa, sw, null, null);
                    }
                    else
                    {
                        // Otherwise the segment outline becomes a region. The gradient ellipse of
                        // outer radius is drawn with that region and no stroke, then the donut is
                        // redrawn with fill turned off so only its stroke lands on top.
                        IPath pr = PathBuilder2._defaultPathBuilder._buildDonutSegment(cx, cy, r, ir, sa, sw);
                        IShapeRegion ro = RegionBuilder.defaultRegionBuilder.buildPathRegion(pr);
                        canvas.beginTransform();
                        canvas.stroke = ChartColor._none();
                        canvas.drawEllipse(cx, cy, r, r, ro, null);
                        canvas.restoreTransform();
                        canvas.fill = ChartColor._none();
                        canvas.drawDonut(cx, cy, r, ir, sa, sw, null, null);
                    }
                    canvas.restoreTransform();
                    // Returning here skips the plain donut draw below, which would overpaint the
                    // gradient.
                    return;
                }
            }
            canvas.drawDonut(cx, cy, r, ir, sa, sw, null, null);
            canvas.restoreTransform();
        }

        public IAnimationCache _getCache()
        {
            // Snapshots the current geometry; update animations receive such snapshots as their
            // from and to caches.
            return new SunburstPointView(this);
        }

        public void _runUpdateAnimation(IAnimationCache fcAny, IAnimationCache tcAny, double p)
        {
            // With no start state the segment grows out from its inner radius, and the sweep opens
            // from 0. For example, inner radius 40, target 100 and p=0.5 give a radius of 70.
            if (fcAny == null)
            {
                if (tcAny == null || !(tcAny is ISunburstPointState))
                    return;
                ISunburstPointState target = tcAny as ISunburstPointState;
                _radius = (target._getRadius() - _innerRadius) * p + _innerRadius;
                _sweepAngle = target._getSweepAngle() * p;
                ResetAdornerLocations();
                return;
            }
            // Without a target state there is nothing to move toward, so the geometry is left
            // unchanged.
            if (tcAny == null)
                return;
            // When both ends are sunburst states, all five geometry values are interpolated with
            // the same progress p.
            if (fcAny is ISunburstPointState && tcAny is ISunburstPointState)
            {
                ISunburstPointState fc = fcAny as ISunburstPointState;
                ISunburstPointState tc = tcAny as ISunburstPointState;
                _center = ChartInterpolation.InterpolatePoint(fc._getCenter(), tc._getCenter(), p);
                _radius = ChartInterpolation.InterpolateValue(fc._getRadius(), tc._getRadius(), p);
                _innerRadius = ChartInterpolation.InterpolateValue(fc._getInnerRadius(), tc._getInnerRadius(), p);
                _startAngle = ChartInterpolation.InterpolateValue(fc._getStartAngle(), tc._getStartAngle(), p);
                _sweepAngle = ChartInterpolation.InterpolateValue(fc._getSweepAngle(), tc._getSweepAngle(), p);
                ResetAdornerLocations();
                return;
            }
            // A point-array start morphs into the donut through a polygon. At p == 1 the polygon
            // is dropped so normal donut drawing resumes.
            if (!(fcAny is IPointArrayCache) || !(tcAny is ISunburstPointState))
                return;
            IPointArrayCache f = fcAny as IPointArrayCache;
            ISunburstPointState t = tcAny as ISunburstPointState;
            if (p == 1)
            {
                _graphicsShape = null;
                return;
            }
            // The scaled result holds x values at index 0 and y values at index 1.
            List<List<double>> points = PointScaler._scalePoints(p, f._getXs(), f._getYs(), t._getXs(), t._getYs());
            _graphicsShape = new PolygonShape2(this, ArrayExtensions.Get(points, 0), ArrayExtensions.Get(points, 1));
        }

        public void _runPercentageScaleAnimation(IAnimationCache tcAny, double p)
        {
            if (!(tcAny is ISunburstPointState))
                return;
            ISunburstPointState tc = tcAny as ISunburstPointState;
            // Uses the same growth formula as the no-start case of `_runUpdateAnimation`: p=0
            // keeps the inner radius and p=1 reaches the target radius.
            _radius = (tc._getRadius() - _innerRadius) * p + _innerRadius;
            ResetAdornerLocations();
        }

        public void _runPixelScaleAnimation(IAnimationCache tcAny, double p)
        {
            if (!(tcAny is ISunburstPointState))
                return;
            ISunburstPointState tc = tcAny as ISunburstPointState;
            // Here p is an absolute pixel offset added to the target radius, not a 0..1 fraction.
            _radius = tc._getRadius() + p;
            ResetAdornerLocations();
        }

        public IPath _getRipplePathByPercentage(double percentage)
        {
            // c is half the ring thickness. With radius 100, inner radius 40 and percentage 1.5,
            // c=30, so the outer radius becomes 115 and the inner radius 25. Percentage 1 leaves
            // both radii unchanged, and the inner radius never drops below 0.
            double c = (_radius - _innerRadius) * 0.5;
            double outerRadius = _radius + c * (percentage - 1);
            double innerRadius = Math.Max(_innerRadius - c * (percentage - 1), 0);
            return RadiusPathBuilder._buildDonutSegmentRingWithBorderRadius(
                _center.x, _center.y,
                _radius,
                _innerRadius,
                outerRadius,
                innerRadius,
                _startAngle, _sweepAngle, null);
        }

        public IPath _getRipplePathByPixel(double pixel)
        {
            // The pixel amount is split between growing outward and shrinking inward. Pixel 10
            // moves the outer edge out by 5 and the inner edge in by 5, with the inner radius
            // clamped at 0.
            double outerRadius = _radius + pixel * 0.5;
            double innerRadius = Math.Max(_innerRadius - pixel * 0.5, 0);
            return RadiusPathBuilder._buildDonutSegmentRingWithBorderRadius(
                _center.x, _center.y,
                _radius,
                _innerRadius,
                outerRadius,
                innerRadius,
                _startAngle, _sweepAngle, null);
        }

        public override IShape _shape()
        {
            // Built from the current, possibly animated, geometry, so the result follows whatever
            // state the last layout or animation left.
            return new AnnularSector(_getCenter(), _getRadius(), _getInnerRadius(), _getStartAngle(), _getSweepAngle());
        }

        public override IInterfaceQueryable queryInterface(string c)
        {
            // Only this lookup key gets the drawable collection; any other key goes to the base
            // class.
            if (c == ResourceStrings.LookupString("", 58849))
                return _impl;
            return base.queryInterface(c);
        }

        protected override List<IPoint2> CreateAdornerLocations()
        {
            // Adorner points run along the outer arc, then along the inner arc, or use the center
            // alone when the inner radius is 0.
            double sr = _getStartAngle();
            double sweepAngle = _getSweepAngle();
            if (sweepAngle == 0)
            {
                // A zero sweep would make the loop step zero, so the loop below would never
                // advance.
                sweepAngle = 1;
            }
            // The step starts equal to the whole sweep, which yields just the two end points. Past
            // each threshold the sweep is divided by a table value to get more points.
            double sweepAngleR = sweepAngle;
            if (sweepAngle > EmbeddedArrays.GetDouble(32))
            {
                sweepAngleR = sweepAngle / EmbeddedArrays.GetDouble(26);
            }
            else if (sweepAngle > EmbeddedArrays.GetDouble(24))
            {
                sweepAngleR = sweepAngle / EmbeddedArrays.GetDouble(24);
            }
            IPoint2 c = _getCenter();
            double r = _getRadius();
            List<IPoint2> newBounds = new List<IPoint2>();
            for (double radian = sr; radian <= sr + sweepAngle; radian += sweepAngleR)
                newBounds.Add(GeometryFactory.buildPoint(c.x + MathHelper.cos(radian) * r, c.y + MathHelper.sin(radian) * r));
            r = _getInnerRadius();
            if (r == 0)
            {
                // A solid slice has no inner arc, so the center closes the outline; a clone is
                // added instead of the stored center object.
                newBounds.Add(_getCenter().clone());
            }
            else
            for (double radian = sr; radian <= sr + sweepAngle; radian += sweepAngleR)
                newBounds.Add(GeometryFactory.buildPoint(c.x + MathHelper.cos(radian) * r, c.y + MathHelper.sin(radian) * r));
            return newBounds;
        }

        protected override IHierarchicalPointView CreateChildView(IHierarchicalPointData opt)
        {
            // Data below the first depth with a null key gets no child view.
            if (opt._depth() > 1 && opt.Key == null)
                return null;
            return new DonutPointView2(_owner, this, opt);
        }

        public void layout(IPoint2 center, double radius, double innerRadius, double startAngle, double sweepAngle)
        {
            _center = center;
            _radius = radius;
            _innerRadius = innerRadius;
            _startAngle = startAngle;
            _sweepAngle = sweepAngle;
            // Samples the arc between the start and end angles across both radii, with the sample
            // count taken from the embedded table. The sampled arrays replace the stored
            // `Xs`/`Ys`, and the adorners are rebuilt for the new geometry.
            IPointData arcPoints = ChartGeometryHelper.SampleArcPoints(_getStartAngle(), _getSweepAngle() + _getStartAngle(), _getRadius(), _getInnerRadius(), _getCenter(), EmbeddedArrays.GetInt(39));
            _setXs(arcPoints._xs);
            _setYs(arcPoints._ys);
            ResetAdornerLocations();
        }

        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer c, IRenderContext d)
        {
            // Flushing the collection reaches `Draw` on this view.
            _impl._flush(c, d);
        }

        public void Draw(IChartRenderer canvas, IRenderContext drawState)
        {
            // Uses the morph polygon while one exists, otherwise this view's own `_drawShape`.
            _getGraphicsShape()._drawShape(canvas, drawState);
        }

        public bool _cutOff()
        {
            // Always reports false for this view.
            return false;
        }

        public override ILabelView _createDataLabelView(DataLabelModel definition)
        {
            var ld = _dataLabel();
            // With no data-label options, no label view is created.
            if (ld != null)
                return new SunburstPointLabel<DonutPointView2, DataLabelModel>(this, ld, definition);
            return null;
        }

        public override IHitTestResult _hitTest(IPoint2 location, int levelIndex, IPredicate<IHitTestResult> predicate)
        {
            // The checks run from cheapest to costliest: level, then visibility, then geometric
            // containment.
            if (levelIndex != this._zLevel)
                return null;
            if (!this._isVisible())
                return null;
            if (!this._impl.contains(location))
                return null;
            IHitTestResult ht = CreatePointView(location, null);
            // A predicate that rejects the result makes the whole hit miss.
            if (predicate != null && !predicate.predicate(ht))
                return null;
            return ht;
        }

        private bool IsAllowedByVisibilityPolicy()
        {
            IPointVisibilityRule policy = _owner._getPointVisibilityPolicy();
            // A missing policy allows the point; only an explicit false hides it.
            if (policy != null && policy._shouldVisible(this) == false)
                return false;
            return true;
        }

        public DataPointView _getParentPointView()
        {
            return parentPoint;
        }

        public void _traversePointView<TContext>(Handler2<DataPointView, TContext> action, TContext options) where TContext : IHitItem
        {
            // Pre-order walk: each view is visited before its children. Cancellation is checked
            // only on entry to each call, so a cancel set during one view's action takes effect at
            // the next descendant.
            if (options != null)
                if (options._cancel)
                    return;

            action.Invoke(this, options);
            foreach (IHierarchicalPointView p in _children)
            {
                (p as DataPointView)._traversePointView(action, options);
            }
        }

        public void _deepLastTraversePointView<TContext>(Handler2<DataPointView, TContext> action, TContext options)
        {
            // Children are visited last to first, each subtree before this view itself, and no
            // cancellation is checked.
            foreach (IHierarchicalPointView p in ArrayExtensions.reverse(ArrayExtensions.slice(_children)))
            {
                (p as DataPointView)._deepLastTraversePointView(action, options);
            }
            action.Invoke(this, options);
        }

        public override bool _isVisible()
        {
            // The recursive parent check hides a segment whenever any ancestor is hidden, before
            // the policy and base checks run.
            if (parentPoint != null)
                if (parentPoint._isVisible() == false)
                    return false;
            if (!IsAllowedByVisibilityPolicy())
                return false;
            return base._isVisible();
        }

        public override bool _contains(double x, double y)
        {
            double offsetX = x - _getCenter().x;
            double offsetY = y - _getCenter().y;

            // Squared radii are compared with the squared distance, so no square root is needed;
            // both ring edges count as inside.
            double outerR = _getRadius() * _getRadius();
            double innerR = _getInnerRadius() * _getInnerRadius();

            double disXY = offsetX * offsetX + offsetY * offsetY;
            if (disXY > outerR || disXY < innerR)
            {
                return false;
            }

            // The angle test works in degrees. The point must lie within half the sweep of the
            // segment's middle angle. For example, start 0 and sweep π/2 give a middle of 45°, and
            // the offset (1,1) sits at 45°, a difference of 0, so it is inside.
            double halfSweepAngle = _getSweepAngle() * 180 / Math.PI / 2;
            double centerAngle = AngleUtility.NormalizeAngle(_getStartAngle() * 180 / Math.PI + halfSweepAngle);
            double pointAngle = Math.Atan2(offsetY, offsetX) * 180 / Math.PI;
            if ((Math.Abs(AngleUtility.NormalizeAngle(centerAngle - pointAngle)) > halfSweepAngle))
            {
                return false;
            }

            return true;
        }
    }
}
