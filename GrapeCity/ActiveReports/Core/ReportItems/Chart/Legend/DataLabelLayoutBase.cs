/*
 * Lays out, draws, animates and hit-tests one data point of a radial (polar) bar chart as an
 * annular sector: a center, an outer and inner radius, and a start angle and sweep in radians.
 * ResetLayoutData turns the point's axis-scaled domain values into these five fields. BuildPath
 * then lazily builds the outline from them, optionally through the plot view's point-space policy,
 * and drawing, visibility, outline sampling and adorner positions read that cached path or the
 * fields. The arc-changing animation steps overwrite the fields and end in ResetAdornerLocations,
 * which drops the cached path so the next read rebuilds it. Most members cast the plot view to
 * BarPlotView without a check, so the class expects to be hosted by one.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using System.Collections.Generic;
    using GrapeCity.DataVisualization.Chart;
    using GrapeCity.DataVisualization.Chart.Internal;
    using GrapeCity.ActiveReports.Core.DataEngine;
    using GrapeCity.ActiveReports.Core.Data;
    using GrapeCity.DataVisualization.Drawing;
    using GrapeCity.ActiveReports.Core.ReportItems.Chart;
    internal class DataLabelLayoutBase : FunnelShapeBase<CartesianPointData>, DonutPointView, IFunnelLayout, IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, IShapeView, IUpdateAnimatedView, ICachedShapeView, IScaleAnimatedView, IRippleShapeView, IStateful, IShapeDrawer, IStyleProvider, ILayoutItem, DataBinding, IPointModel
    {
        /// <summary>
        /// layoutManager is the constructor's barShape argument when that is a LayoutManager, and
        /// null otherwise; ResetLayoutData uses it only for a zero-width angular domain.
        /// radialOffsetValue backs the radialOffset property.
        /// </summary>
        readonly LayoutManager layoutManager; double? radialOffsetValue;

        /// <summary>
        /// One looked-up key sets radialOffset, converted to a number, or clears it when the value
        /// is null; every other key is passed to the base class.
        /// </summary>
        protected override void SetRuleActionValue(string a, object b)
        {
            if (a == ResourceStrings.LookupString("黰粴⼶躸㙺塼腾", 58487))
            {
                radialOffset = b != null ? HashHelper._anyObjectToNumber(b) : (double?)null;
            }
            else
            {
                base.SetRuleActionValue(a, b);
            }
        }

        /// <summary>
        /// Per-point radial displacement. When set it overrides the group's X offset in
        /// ResetLayoutData, where it moves the center along the sector's middle angle by this
        /// fraction of the radial thickness.
        /// </summary>
        public double? radialOffset { get { return radialOffsetValue; } set { radialOffsetValue = value; } }

        /// <summary>
        /// scaledShape is non-null only during a morph between two non-arc states. centerPoint with
        /// the radius, inner radius, start and sweep values describes the sector. cachedPath holds
        /// the outline built from them until ResetAdornerLocations clears it.
        /// </summary>
        IPointArrayShape scaledShape; double radiusValue, innerRadiusValue, startAngleValue, sweepAngleValue; IPoint2 centerPoint = GeometryFactory.buildPoint(0, 0); IPath cachedPath;

        /// <summary>
        /// barShape is kept only when it is a LayoutManager; any other object leaves layoutManager
        /// null.
        /// </summary>
        public DataLabelLayoutBase(ICartesianSeriesView d, CartesianPointData a, int index, IInterfaceQueryable barShape) : base(d, a, index) { layoutManager = barShape as LayoutManager; }

        /// <summary>
        /// Draw goes through this, so while a morph polygon exists it is drawn instead of the
        /// sector.
        /// </summary>
        public IShapeDrawer _getGraphicsShape()
        {
            if (scaledShape == null)
            {
                return this;
            }
            return scaledShape;
        }

        public IPoint2 _getCenter() { return centerPoint; }

        public double _getRadius() { return radiusValue; }

        public double _getInnerRadius() { return innerRadiusValue; }

        public double _getStartAngle() { return startAngleValue; }

        public double _getSweepAngle() { return sweepAngleValue; }

        /// <summary>
        /// The computed style is passed through ApplyExternalStyle before it is returned to the
        /// renderer.
        /// </summary>
        public IStyle2 _getStyle(IRenderContext dp) { IStyle2 r = _calculateStyle(dp); ApplyExternalStyle(r); return r; }


        /// <summary>
        /// Drawing is bracketed by beginTransform and restoreTransform, and the renderer's style is
        /// cleared before this point's style is applied.
        /// </summary>
        public void _drawShape(IChartRenderer c, IRenderContext dp)
        {
            c.beginTransform();
            StyleBuilder._clearStyle(c);
            StyleBuilder._applyStyle(c, _getStyle(dp));

            IPath d = BuildPath();
            GrapeCity.DataVisualization.Options.GradientFillDirection? e = _getPlotDefinition()._plotConfigOption.gradientFillDirection;
            IColor f = (c.fill);
            // The radial gradient is only re-mapped when a gradient direction other than None is
            // configured and the applied fill is a RadialGradient.
            if (e.HasValue && e != GrapeCity.DataVisualization.Options.GradientFillDirection.None && f is RadialGradient)
            {
                // Color stops are recomputed against the sector's radius range. The range starts
                // at the inner radius when filling from center to surround, otherwise at zero, and
                // ends at the outer radius.
                List<IGradientStop> l = GradientPositions._calcColorStopWithRadius((f as RadialGradient).colorStops, (e == GrapeCity.DataVisualization.Options.GradientFillDirection.RadialFromCenterToSurround) ? innerRadiusValue : 0, radiusValue);
                IPoint2 g = GeometryFactory.buildPoint(0.5, 0.5);
                c.fill = new RadialGradient(g, 0.5, g, 0.5, l);
                // A full-circle sweep whose inner and outer radius are equal is drawn directly as
                // a donut.
                if (sweepAngleValue >= HashHelper.TwoPi && radiusValue == innerRadiusValue)
                {
                    c.drawDonut(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, startAngleValue, sweepAngleValue, null, null);
                }
                else
                {
                    // The segment region comes from the cached path, or from a plain donut segment
                    // when no path was built.
                    IShapeRegion region = d != null ? RegionBuilder.defaultRegionBuilder.buildPathRegion(d) : RegionBuilder.defaultRegionBuilder.buildPathRegion(PathBuilder2._defaultPathBuilder._buildDonutSegment(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, startAngleValue, sweepAngleValue));
                    c.beginTransform();
                    c.stroke = ChartColor._none();
                    // The gradient is painted as a full circle of the outer radius with no stroke
                    // and the segment region attached. The outline is then drawn in a second pass
                    // with the fill set to none.
                    c.drawEllipse(centerPoint.x, centerPoint.y, radiusValue, radiusValue, region, null);
                    c.restoreTransform();
                    c.fill = ChartColor._none();
                    if (d != null)
                    {
                        c.drawPath(d, GrapeCity.DataVisualization.Options.PathFillType.NonZero, GrapeCity.DataVisualization.Options.LineCap.Butt, GrapeCity.DataVisualization.Options.LineJoin.Miter, null, null);
                    }
                    else
                    {
                        c.drawDonut(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, startAngleValue, sweepAngleValue, null, null);
                    }
                }
            }
            else
            {
                // Without a re-mapped gradient, the path is filled and stroked in one call, and
                // drawDonut is used when no path exists.
                if (d != null)
                {
                    c.drawPath(d, GrapeCity.DataVisualization.Options.PathFillType.NonZero, GrapeCity.DataVisualization.Options.LineCap.Butt, GrapeCity.DataVisualization.Options.LineJoin.Miter, null, null);
                }
                else
                {
                    c.drawDonut(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, startAngleValue, sweepAngleValue, null, null);
                }
            }
            c.restoreTransform();
        }

        /// <summary>
        /// The outline is built once and reused until ResetAdornerLocations clears it. If the
        /// spacing policy is not used or yields null, the border-radius segment builder is used
        /// instead.
        /// </summary>
        IPath BuildPath()
        {
            if (cachedPath == null)
            {
                double cx = _getCenter().x;
                double cy = _getCenter().y; double r = _getRadius();
                double ir = _getInnerRadius(); double s = _getStartAngle();
                double a = _getSweepAngle(); IDonutGeometry pspace = (_getPlotView() as BarPlotView)._getPointSpacePolicy();
                IFunnelBar bar = _getPlotDefinition()._getDvConfigOption().bar;
                IBorderRadius borderRadius = bar != null ? bar.borderRadius : null;

                // The spacing policy applies only when the plot has more than one filtered point
                // view, so a lone point is never shrunk by gaps.
                if (pspace != null && _getPlotView()._filterPointViews().Count > 1)
                {
                    cachedPath = pspace._buildDonutSegmentWithSpace(cx, cy, r, ir, s, a, borderRadius);
                }
                if (cachedPath == null)
                {
                    cachedPath = ShapeBuilder4._buildDonutSegmentWithBorderRadius(cx, cy, r, ir, s, a, borderRadius);
                }
            }
            return cachedPath;
        }

        /// <summary>
        /// Snapshots the current sector as an arc model, which later serves as an animation start
        /// or end state.
        /// </summary>
        public IAnimationCache _getCache() { return new ArcSectorModel(this); }

        /// <summary>
        /// Moves the animation to progress c between state a and state b. A null a means the point
        /// is entering and grows from nothing toward b.
        /// </summary>
        public void _runUpdateAnimation(IAnimationCache a, IAnimationCache b, double c)
        {
            if (a == null)
            {
                if (b is IArcSectorModel)
                {
                    IArcSectorModel p = b as IArcSectorModel;
                    if (_getSwapAxes())
                    {
                        // With swapped axes the bar grows radially, and d is the share of b's
                        // thickness reached so far.
                        double d = (p._getRadius() - p._getInnerRadius()) * c;
                        // When positivity and reversal differ, the outer radius grows out from b's
                        // inner radius; otherwise the inner radius shrinks in from b's outer
                        // radius.
                        if (_isPositive() != _reversed())
                        {
                            radiusValue = p._getInnerRadius() + d;
                        }
                        else
                        {
                            innerRadiusValue = p._getRadius() - d;
                        }
                    }
                    else
                    {
                        // Unswapped, the bar grows in angle. When positivity matches reversal, the
                        // start slides back so the sector stays anchored at its end: start 0,
                        // sweep π and c = 0.25 give sweep π/4 starting at 3π/4.
                        if (_isPositive() == _reversed())
                        {
                            startAngleValue = p._getStartAngle() + p._getSweepAngle() * (1 - c);
                        }
                        sweepAngleValue = p._getSweepAngle() * c;
                    }

                    ResetAdornerLocations();
                }
            }
            else if (b != null)
            {
                // When both states are arcs, all five sector values are interpolated linearly by
                // c.
                if (a is IArcSectorModel && b is IArcSectorModel)
                {
                    IArcSectorModel p = a as IArcSectorModel; IArcSectorModel q = b as IArcSectorModel;
                    centerPoint = ChartInterpolation.InterpolatePoint(p._getCenter(), q._getCenter(), c);
                    radiusValue = ChartInterpolation.InterpolateValue(p._getRadius(), q._getRadius(), c);
                    innerRadiusValue = ChartInterpolation.InterpolateValue(p._getInnerRadius(), q._getInnerRadius(), c);
                    startAngleValue = ChartInterpolation.InterpolateValue(p._getStartAngle(), q._getStartAngle(), c);
                    sweepAngleValue = ChartInterpolation.InterpolateValue(p._getSweepAngle(), q._getSweepAngle(), c);
                    ResetAdornerLocations();
                }
                else if (a is IChartElement && b is IChartElement)
                {
                    IChartElement f = a as IChartElement; IChartElement g = b as IChartElement;
                    // When both states are other chart elements, a polygon built from their
                    // sampled points replaces the sector for c in [0, 1). At c = 1 or above it is
                    // dropped, so the real sector is drawn again.
                    if (c >= 0 && c < 1)
                    {
                        List<List<double>> d = PointScaler._scalePoints(c, f._getXs(), f._getYs(), g._getXs(), g._getYs());
                        scaledShape = new PolygonShape2(this, d[0], d[1]);
                    }
                    else
                    {
                        scaledShape = null;
                    }
                }
            }
        }

        /// <summary>
        /// Rescales the thickness to b times that of arc a while keeping the inner radius. The step
        /// is skipped while the current sector is invalid.
        /// </summary>
        public void _runPercentageScaleAnimation(IAnimationCache a, double b)
        {
            if (a is IArcSectorModel arc)
            {
                if (IsValidDonutShape(_calculateDonutShapeInfo(_getCenter().x, _getCenter().y, _getRadius(), _getInnerRadius(), _getStartAngle(), _getSweepAngle())) == false)
                {
                    return;
                }
                IDonutGeometry pspace = (_getPlotView() as BarPlotView)._getPointSpacePolicy();
                if (pspace != null)
                {
                    // With spacing, the scaling is applied to the spaced shape and converted back
                    // to an unspaced radius, so the visible thickness scales by b.
                    IDonutShape c = _calculateDonutShapeInfo(arc._getCenter().x, arc._getCenter().y, arc._getRadius(), arc._getInnerRadius(), arc._getStartAngle(), arc._getSweepAngle());

                    IDonutShape d = pspace._calculateDonutShapeInfoBeforeSpace(c.center.x, c.center.y, c.innerRadius + (c.radius - c.innerRadius) * b, c.innerRadius, c.startAngle, c.sweepAngle);
                    radiusValue = d.radius;
                }
                else
                {
                    // Example: inner 20, outer 50 and b = 1.1 give an outer radius of 20 + 30 ×
                    // 1.1 = 53.
                    radiusValue = arc._getInnerRadius() + (arc._getRadius() - arc._getInnerRadius()) * b;
                }

                ResetAdornerLocations();
            }
        }

        /// <summary>
        /// Sets the outer radius to arc a's radius plus b and keeps every other value. The step is
        /// skipped while the current sector is invalid.
        /// </summary>
        public void _runPixelScaleAnimation(IAnimationCache a, double b)
        {
            if (a is IArcSectorModel arc)
            {
                if (IsValidDonutShape(_calculateDonutShapeInfo(_getCenter().x, _getCenter().y, _getRadius(), _getInnerRadius(), _getStartAngle(), _getSweepAngle())) == false)
                {
                    return;
                }
                radiusValue = arc._getRadius() + b;
                ResetAdornerLocations();
            }
        }

        public IPath _getRipplePathByPercentage(double a)
        {
            IDonutShape donutShape = _calculateDonutShapeInfo(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, startAngleValue, sweepAngleValue);
            // Half the visible thickness, times (a − 1), is added outside and removed inside, and
            // the inner edge is clamped at zero. Example: outer 50, inner 20 and a = 1.2 give a
            // half thickness of 15 and a ring out to 53 and in to 17.
            double percentage = (donutShape.radius - donutShape.innerRadius) * 0.5;

            return BuildRipplePath(donutShape, donutShape.radius + percentage * (a - 1), Math.Max(donutShape.innerRadius - percentage * (a - 1), 0));
        }

        public IPath _getRipplePathByPixel(double a)
        {
            IDonutShape donutShape = _calculateDonutShapeInfo(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, startAngleValue, sweepAngleValue);

            // The outer edge moves out and the inner edge moves in by a/2 each, and the inner edge
            // is clamped at zero.
            return BuildRipplePath(donutShape, donutShape.radius + a * 0.5, Math.Max(donutShape.innerRadius - a * 0.5, 0));
        }

        /// <summary>
        /// Builds the ring between the current sector and the enlarged radii b (outer) and c
        /// (inner).
        /// </summary>
        IPath BuildRipplePath(IDonutShape a, double b, double c)
        {
            IDonutGeometry pspace = (_getPlotView() as BarPlotView)._getPointSpacePolicy();
            IFunnelBar bar = _getPlotDefinition()._getDvConfigOption().bar;
            IBorderRadius borderRadius = bar != null ? bar.borderRadius : null;
            if (pspace != null)
            {
                // With spacing, the enlarged radii are first converted back to unspaced values so
                // the policy can apply its gaps to them.
                IDonutShape e = pspace._calculateDonutShapeInfoBeforeSpace(a.center.x, a.center.y, b, c, a.startAngle, a.sweepAngle);

                return pspace._buildDonutSegmentRingWithSpace(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, e.radius, e.innerRadius, startAngleValue, sweepAngleValue, borderRadius);
            }
            return RadiusPathBuilder._buildDonutSegmentRingWithBorderRadius(centerPoint.x, centerPoint.y, radiusValue, innerRadiusValue, b, c, startAngleValue, sweepAngleValue, borderRadius);
        }

        /// <summary>
        /// Adorner anchors are l + 1 evenly spaced points along the outer arc, then the same along
        /// the inner arc. When the inner radius is zero, a single point at radius zero and the
        /// middle angle is used instead. With l = 2 the outer arc gets points at start, middle and
        /// end.
        /// </summary>
        protected override List<IPoint2> CreateAdornerLocations()
        {
            List<IPoint2> a = new List<IPoint2>(); IDonutGeometry pspace = (_getPlotView() as BarPlotView)._getPointSpacePolicy();

            IPoint2 g = _getCenter(); double h = _getRadius();
            double i = _getInnerRadius(); double j = _getStartAngle();
            double k = _getSweepAngle();
            // A zero sweep is treated as 1 so the anchors do not collapse onto one angle.
            if (k == 0)
            {
                k = 1;
            }
            double l = 1;
            // Wider sweeps get more segments: 3 above the EmbeddedArrays threshold, otherwise 2
            // above 2 radians, otherwise 1.
            if (k > EmbeddedArrays.GetDouble(32))
            {
                l = 3;
            }
            else if (k > 2)
            {
                l = 2;
            }
            for (double m = 0; m <= l; m++)
            {
                double n = j + (m / l) * k;
                a.Add(GetDonutPoint(n, h, pspace, g, h, i, j, k));
            }
            if (i == 0)
            {
                a.Add(GetDonutPoint(j + k / 2, 0, pspace, g, h, i, j, k));
            }
            else
            {
                for (double p = 0; p <= l; p++)
                {
                    double q = j + (p / l) * k;
                    a.Add(GetDonutPoint(q, i, pspace, g, h, i, j, k));
                }
            }
            return a;
        }

        /// <summary>
        /// Uses the spacing policy when one exists; otherwise the point is at center + (cos a, sin
        /// a) × b.
        /// </summary>
        IPoint2 GetDonutPoint(double a, double b, IDonutGeometry pspace, IPoint2 c, double d, double e, double f, double g) { return pspace != null ? pspace._getPointCoordOnDonutShapeWithSpace(a, b, c.x, c.y, d, e, f, g) : GeometryFactory.buildPoint(c.x + Math.Cos(a) * b, c.y + Math.Sin(a) * b); }

        /// <summary>
        /// The point is hidden when spacing leaves a path with no commands, or when the radius is
        /// negative; otherwise the base decides. Calling BuildPath here also fills the path cache.
        /// </summary>
        public override bool _isVisible()
        {
            IDonutGeometry pspace = _getPlotView() is BarPlotView plotView ? plotView._getPointSpacePolicy() : null;
            IPath c = BuildPath();
            if (pspace != null && c != null)
            {
                if (c.commands.Count == 0)
                {
                    return false;
                }
            }
            if (_getRadius() < 0)
            {
                return false;
            }
            return base._isVisible();
        }

        public IPoint2 _getPointCoordOnDonutShape(double a, double b)
        {
            IPoint2 pt = null;
            IDonutGeometry pspace = (_getPlotView() as BarPlotView)._getPointSpacePolicy();
            if (pspace != null)
            {
                pt = pspace._getPointCoordOnDonutShapeWithSpace(a, b, _getCenter().x, _getCenter().y, _getRadius(), _getInnerRadius(), _getStartAngle(), _getSweepAngle());
            }

            // Falls back to plain polar coordinates when there is no policy or the policy returns
            // null.
            if (pt == null)
            {
                pt = GeometryFactory.buildPoint(_getCenter().x + Math.Cos(a) * b, _getCenter().y + Math.Sin(a) * b);
            }
            return pt;

        }

        /// <summary>
        /// Tests whether point a lies inside the spaced sector centered at pt. The radial test
        /// accepts squared distances from inner² to outer² inclusive. The angular test compares the
        /// point's angle with the sector's middle angle, in degrees.
        /// </summary>
        public bool _checkRadialBarContains(IPoint2 a, IPoint2 pt, double outerRadius, double innerRadius, double startAngle, double sweepAngle)
        {
            IDonutShape donutShape = _calculateDonutShapeInfo(pt.x, pt.y, outerRadius, innerRadius, startAngle, sweepAngle);
            if (IsValidDonutShape(donutShape) == false)
            {
                return false;
            }
            double x = a.x - donutShape.center.x;
            double y = a.y - donutShape.center.y;
            // halfSweep is half the sweep in degrees: sweep × 180/π / 2.
            double halfSweep = donutShape.sweepAngle * 90 / Math.PI;
            double outerRadius2 = donutShape.radius * donutShape.radius;
            double innerRadius2 = donutShape.innerRadius * donutShape.innerRadius;

            double dist2 = x * x + y * y;
            if (!(dist2 <= outerRadius2))
            {
                return false;
            }

            if (!(dist2 >= innerRadius2))
            {
                return false;
            }
            double value = Math.Atan2(y, x) * 180 / Math.PI;
            double middle = NormalizeDegrees(donutShape.startAngle * 180 / Math.PI + halfSweep);

            // Example: start 0 and sweep π/2 give halfSweep 45 and middle 45. A point at 80°
            // differs by −35 and is inside; one at 100° differs by −55 and is outside. A
            // full-circle sweep gives halfSweep 180, which accepts every angle.
            if (!(Math.Abs(NormalizeDegrees(middle - value)) <= halfSweep))
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Returns the shape as drawn: spaced by the policy when there is one, otherwise the raw
        /// annular sector.
        /// </summary>
        public IDonutShape _calculateDonutShapeInfo(double cx, double cy, double radius, double innerRadius, double startAngle, double sweepAngle)
        {
            IDonutGeometry pspace = (_getPlotView() as BarPlotView)._getPointSpacePolicy();
            if (pspace != null)
            {
                IDonutShape a = pspace._calculateDonutShapeInfoAfterSpace(cx, cy, radius, innerRadius, startAngle, sweepAngle);

                return a;
            }
            else
            {
                return new AnnularSector(GeometryFactory.buildPoint(cx, cy), radius, innerRadius, startAngle, sweepAngle);
            }
        }

        /// <summary>
        /// Rejects a missing center, any NaN component and negative radii. The sign of the sweep is
        /// not checked.
        /// </summary>
        bool IsValidDonutShape(IDonutShape a)
        {
            IPoint2 center = a.center; double radius = a.radius;
            double innerRadius = a.innerRadius; double startAngle = a.startAngle;
            double sweepAngle = a.sweepAngle;
            if (center == null || double.IsNaN(center.x) || double.IsNaN(center.y) || double.IsNaN(radius) || double.IsNaN(innerRadius) || double.IsNaN(startAngle) || double.IsNaN(sweepAngle))
            {
                return false;
            }
            if (radius < 0 || innerRadius < 0)
            {
                return false;
            }
            return true;
        }

        public override IShape _shape() { return _calculateDonutShapeInfo(_getCenter().x, _getCenter().y, _getRadius(), _getInnerRadius(), _getStartAngle(), _getSweepAngle()); }

        /// <summary>
        /// Maps degrees into [−180, 180). 190 becomes −170, and 180 becomes −180. For −190, C# %
        /// keeps the dividend's sign and gives −190, which the +360 step turns into 170.
        /// </summary>
        double NormalizeDegrees(double a)
        {
            double r = (a + 180) % 360 - 180; if (r < -180) { r += 360; }
            return r;
        }

        public override void Draw(IChartRenderer ctx, IRenderContext dp) { _getGraphicsShape()._drawShape(ctx, dp); }

        /// <summary>
        /// Sample points are created on first request from the current path or arc.
        /// </summary>
        public override List<double> _getXs()
        {
            if (xs == null)
            {
                InitPoints();
            }
            return xs;
        }

        public override List<double> _getYs()
        {
            if (ys == null)
            {
                InitPoints();
            }
            return ys;
        }

        /// <summary>
        /// Fills xs and ys from a single sampling pass so the two lists stay paired.
        /// </summary>
        void InitPoints()
        {
            IPointData ai = CreatePoints();
            _setXs(ai._xs);
            _setYs(ai._ys);
        }


        /// <summary>
        /// Clearing cachedPath here makes every geometry change rebuild the outline on its next
        /// use.
        /// </summary>
        protected override void ResetAdornerLocations() { cachedPath = null; base.ResetAdornerLocations(); }

        /// <summary>
        /// Samples the path using the per-command map and an embedded point count. Without a path,
        /// the arc from start to start + sweep is sampled between both radii.
        /// </summary>
        IPointData CreatePoints()
        {
            IPath path = BuildPath();
            if (path != null)
            {
                BucketDictionary<GrapeCity.DataVisualization.Chart.PathCommandType, double> initPathCdctPurposeLengthMap = CreatePathCommandLengthMap();
                return ShapeBuilder4._createPtsFromPath(path, EmbeddedArrays.GetInt(39), initPathCdctPurposeLengthMap);
            }
            else
            {
                return ChartGeometryHelper.SampleArcPoints(_getStartAngle(), _getSweepAngle() + _getStartAngle(), _getRadius(), _getInnerRadius(), _getCenter(), EmbeddedArrays.GetInt(39));
            }
        }

        /// <summary>
        /// Assigns a value to each path command type for sampling: moveto and closepath get 0,
        /// lineto, arcto and bezierCurveTo get 1, and quadraticCurveTo gets an embedded value.
        /// </summary>
        BucketDictionary<GrapeCity.DataVisualization.Chart.PathCommandType, double> CreatePathCommandLengthMap() { BucketDictionary<GrapeCity.DataVisualization.Chart.PathCommandType, double> initPathCdctPurposeLengthMap = new BucketDictionary<GrapeCity.DataVisualization.Chart.PathCommandType, double>(); initPathCdctPurposeLengthMap._set(GrapeCity.DataVisualization.Chart.PathCommandType.moveto, 0); initPathCdctPurposeLengthMap._set(GrapeCity.DataVisualization.Chart.PathCommandType.lineto, 1); initPathCdctPurposeLengthMap._set(GrapeCity.DataVisualization.Chart.PathCommandType.arcto, 1); initPathCdctPurposeLengthMap._set(GrapeCity.DataVisualization.Chart.PathCommandType.quadraticCurveTo, EmbeddedArrays.GetDouble(28)); initPathCdctPurposeLengthMap._set(GrapeCity.DataVisualization.Chart.PathCommandType.bezierCurveTo, 1); initPathCdctPurposeLengthMap._set(GrapeCity.DataVisualization.Chart.PathCommandType.closepath, 0); return initPathCdctPurposeLengthMap; }

        /// <summary>
        /// The x domain gives the radial span and the y domain the angular span, both mapped
        /// through the axis scale models; swapped axes exchange them. If any scaled bound is null
        /// or NaN, the point is hidden.
        /// </summary>
        protected override void ResetLayoutData(IChartRenderer ctx, IRenderContext dp)
        {
            base.ResetLayoutData(ctx, dp);
            IMinMax xDomain = _getXDomainValues(null);
            IMinMax yDomain = _getYDomainValues();
            CartesianGroupView layoutBound = GetCartesianGroupView();
            BarPlotView plotView = _getPlotView() as BarPlotView;
            IAxisView xAxisView = layoutBound._xAxisView();
            IAxisView yAxisView = layoutBound._yAxisView();
            double? xMin = xAxisView._scaleModel._value(xDomain.Minimum);
            double? xMax = xAxisView._scaleModel._value(xDomain.Maximum);
            double? yMin = yAxisView._scaleModel._value(yDomain.Minimum);
            double? yMax = yAxisView._scaleModel._value(yDomain.Maximum);
            if (xMin != null && xMax != null && yMin != null && yMax != null
                && double.IsNaN(xMin.Value) == false && double.IsNaN(xMax.Value) == false && double.IsNaN(yMin.Value) == false && double.IsNaN(yMax.Value) == false)
            {
                // The x position is the middle of the x domain: a domain from 2.5 to 3.3 gives
                // 2.9.
                if (xDomain.Minimum != null && xDomain.Maximum != null)
                {
                    double z = HashHelper._toNonNullNumber(xDomain.Minimum, 0);
                    double aa = HashHelper._toNonNullNumber(xDomain.Maximum, 0);
                    _setXPos(z + (aa - z) / 2);
                }
                double ab = Math.Min(xMin.Value, xMax.Value);
                double ae = Math.Max(xMin.Value, xMax.Value);
                double ac = Math.Min(yMin.Value, yMax.Value);
                double af = Math.Max(yMin.Value, yMax.Value);
                if (_getSwapAxes())
                {
                    double tmpMin = ac;
                    double tmpMax = af;
                    ac = ab;
                    af = ae;
                    ab = tmpMin;
                    ae = tmpMax;
                }
                double o = ae - ab;
                double p = af - ac;
                // Without swapped axes, the radial thickness is at least 1.
                if (_getSwapAxes() == false && o < 1)
                {
                    o = 1;
                }
                // The offset comes from the point's radialOffset, else from the group's X offset;
                // a missing or NaN value becomes 0.
                double? ag = radialOffset != null ? radialOffset : layoutBound._getXOffset();

                if (ag == null || double.IsNaN(ag.Value))
                {
                    ag = 0;
                }
                // The center moves along the middle angle ac + p/2 by offset × thickness, using
                // the thickness before any pie margin. Example: thickness 30, offset 0.1 and
                // angles 0 to π/2 move it by about 2.12 in both x and y.
                double aga = layoutBound.CenterX() + ag.Value * Math.Cos(ac + p / 2) * o; double aad = layoutBound.CenterY() + ag.Value * Math.Sin(ac + p / 2) * o;
                bool funnelShape = plotView._isPie(); double? donutMargin = layoutBound._getXOffset();
                // For a pie plot, a positive group X offset also shrinks the thickness by that
                // fraction, so 30 with 0.2 becomes 24.
                if (donutMargin != null && double.IsNaN(donutMargin.Value) == false && donutMargin > 0 && funnelShape == true) { o *= 1 - donutMargin.Value; }
                IDonutShape donutShape = new AnnularSector(GeometryFactory.buildPoint(aga, aad), ab + o, ab, ac, p);
                // When the y domain has zero width and the angular span is zero, the layout
                // manager supplies the sweep, and the center offset is recomputed from it.
                if (_getSwapAxes() == false && yDomain.Maximum == yDomain.Minimum && yDomain.Minimum != null && p == 0)
                {
                    donutShape = layoutManager.layout(donutShape, _getSwapAxes()); aga = layoutBound.CenterX() + ag.Value * Math.Cos(ac + donutShape.sweepAngle / 2) * o; aad = layoutBound.CenterY() + ag.Value * Math.Sin(ac + donutShape.sweepAngle / 2) * o;
                }

                // Example: scaled x from 20 to 50 and y from 0 to π/2 with offset 0 give the group
                // center, radius 50, inner 20, start 0 and sweep π/2; a 0.2 pie margin makes the
                // radius 44. A negative lower bound gives an inner radius of 0.
                centerPoint = GeometryFactory.buildPoint(aga, aad); radiusValue = ab + o;
                innerRadiusValue = ab < 0 ? 0 : ab; startAngleValue = ac; sweepAngleValue = donutShape.sweepAngle; layoutBound._getCartesianPlotView()._visualViews.Add(this);
                _visible = true;
            }
            else
            {
                _visible = false;
            }
            // This runs on both branches, so every relayout discards the old path.
            ResetAdornerLocations();
        }
        /// <summary>
        /// The background shape comes from the default polar background policy.
        /// </summary>
        protected override IGraphicsShape CreateBackgroundShape() => PolarBackgroundLayout._defaultPolicy._layoutBackground(this);

        /// <summary>
        /// Gives the point's range along x: its slot inside the cluster of bars that share its
        /// category value.
        /// </summary>
        public override IMinMax _getXDomainValues(double? a = null)
        {
            BarPlotView plotView = _getPlotView() as BarPlotView;
            double? xValue = GetCartesianGroupView()._getXScaleValue(this);
            IMinMax dv = new AxisRange(EmbeddedArrays.GetDouble(2), EmbeddedArrays.GetDouble(2));
            CartesianSeriesView seriesView = _getCartesianSeriesView() as CartesianSeriesView;
            string cluster = seriesView._getCluster();
            BarClusterTracker barExtension = BarClusterTracker._barExtension(plotView._cartesianCoordinateSystemView());
            double? clusterWidth = plotView.__getClusterWidth(_getCartesianSeriesView()._getCartesianSeriesDataModel());
            // A missing or NaN cluster width is replaced by the default width.
            if (clusterWidth == null || double.IsNaN(clusterWidth.Value))
            {
                clusterWidth = GetDefaultClusterWidth();
            }
            double? width = plotView._getWidth(barExtension._clusterCount(cluster), clusterWidth.Value);
            double? fullWidth = plotView._getWidth(barExtension._clusterCount(cluster), 1);
            // If either width cannot be computed, the range built from the embedded value is
            // returned unchanged.
            if (width == null || fullWidth == null)
            {
                return dv;
            }
            double barIndex = seriesView._getBarIndexInCluster();
            double offset = 0;
            double clusterCount = barExtension._clusterCount(cluster);
            // With several bars per cluster, offset moves the bar to slot barIndex. Example:
            // distance 1, cluster width 0.8, bar width 0.2 and 3 bars give gap (0.8 − 0.6)/2 = 0.1
            // and offset −0.3 + 0.3 × index, which is −0.3, 0 or 0.3.
            if (clusterCount > 1)
            {
                double? dimensionDistance = plotView._minDistanceInDimensionValues();
                if (dimensionDistance == null)
                {
                    // If there is no minimum distance between dimension values, a distance of 1 is
                    // used.
                    dimensionDistance = 1;
                }
                double gap = (dimensionDistance.Value * clusterWidth.Value - width.Value * clusterCount) / (clusterCount - 1);
                offset = (width.Value - dimensionDistance.Value * clusterWidth.Value) * 0.5 + (width.Value + gap) * barIndex;
            }

            // A missing x scale value gives null bounds.
            if (xValue == null)
            {
                dv.Minimum = null;
                dv.Maximum = null;
            }
            else if (_getSwapAxes() == false)
            {
                // Example with one bar: x 3, full width 1 and width 0.8 give a range from 2.5 to 3
                // + (1.6 − 1)/2 = 3.3.
                dv.Minimum = xValue.Value + offset - fullWidth.Value * 0.5;
                dv.Maximum = xValue.Value + offset + (width.Value - (fullWidth.Value - width.Value)) * 0.5;
            }
            else
            {
                // Swapped axes center the bar after removing half the unused cluster space. With x
                // 3, cluster width 0.8 and width 0.8, the range runs from 3 − 0.1 − 0.4 = 2.5 to
                // 3.3.
                dv.Minimum = ComputeRangeMin(xValue.Value, offset, width.Value, clusterWidth.Value);
                dv.Maximum = ComputeRangeMax(xValue.Value, offset, width.Value, clusterWidth.Value);
            }

            return dv;
        }

        /// <summary>
        /// Derived classes can override these to place the range differently when axes are swapped.
        /// </summary>
        protected virtual double ComputeRangeMin(double a, double b, double c, double d) { return a - (1 - d) * 0.5 + b - c * 0.5; }

        protected virtual double ComputeRangeMax(double a, double b, double c, double d) { return a - (1 - d) * 0.5 + b + c * 0.5; }

        /// <summary>
        /// Collects the renderables of every non-null configured tracker, and returns an empty list
        /// when none are configured.
        /// </summary>
        public override List<ITrackerRenderable> _tracker()
        {
            List<ITracker> tc = _getPlotDefinition()._plotConfigOption.trackers;
            List<ITrackerRenderable> mtss = new List<ITrackerRenderable>(); if (tc == null || tc.Count == 0) { return mtss; }
            List<ITrackerRenderable> ts;
            foreach (var tt in tc)
            {
                if (tt != null)
                {
                    ts = BuildTrackers(tt);
                    if (ts != null && ts.Count > 0) { ts.ForEach(
                    (c) => { mtss.Add(c); }); }
                }
            }

            return mtss;
        }

        /// <summary>
        /// Only ItemR and None trackers produce shapes; ItemX and any other type return null. Ring
        /// trackers span the x axis's start angle and sweep. Line trackers run from the axis's
        /// inner radius (its inner fraction × its radius) out to its radius.
        /// </summary>
        protected override List<ITrackerRenderable> BuildTrackers(ITracker a)
        {
            AnnularSector donutShape = _shape() as AnnularSector; IRadialAxisView xAxisView = GetCartesianGroupView()._xAxisView() as IRadialAxisView;
            double iRadius = xAxisView._innerRadius * xAxisView._radius; double oRadius = xAxisView._radius;
            if (a.type != TrackerType.ItemX)
            {
                if (a.type == TrackerType.ItemR)
                {
                    if (_getSwapAxes())
                    {
                        // The − 3π/2 shift turns GetPolarPoint's sin and −cos form into center +
                        // (cos θ, sin θ) × r, the same angle convention as GetDonutPoint. Here the
                        // line sits at the middle angle.
                        double angle = _getStartAngle() + _getSweepAngle() / 2 - Math.PI * 3 / 2; IPoint2 fp = GetPolarPoint(iRadius, angle); IPoint2 sp = GetPolarPoint(oRadius, angle);
                        return new List<ITrackerRenderable>(){ new PolylineShape2(a, fp, sp, donutShape) };
                    }
                    else
                    {
                        // Without swapped axes, ItemR draws a ring at the middle of the thickness.
                        double d = _getInnerRadius() + (_getRadius() - _getInnerRadius()) / 2;
                        return new List<ITrackerRenderable>() { new DonutShape3(a, _getCenter().x, _getCenter().y, d, xAxisView._startAngle(), xAxisView._sweep, donutShape) };
                    }
                }
                else if (a.type == TrackerType.None)
                {
                    var b = model;
                    if (b is BarSeriesModel)
                    {
                        // Plain bars mark the value edge: a ring at the outer radius or a line at
                        // the end angle. Alternate bars mark the inner radius or the start angle
                        // instead.
                        if (_isAlternate() == false)
                        {
                            if (_getSwapAxes())
                            {
                                double d = _getRadius();
                                return new List<ITrackerRenderable>() { new DonutShape3(a, _getCenter().x, _getCenter().y, d, xAxisView._startAngle(), xAxisView._sweep, donutShape) };
                            }
                            else
                            {
                                double angle = _getStartAngle() + _getSweepAngle() - Math.PI * 3 / 2; IPoint2 fp = GetPolarPoint(iRadius, angle);
                                IPoint2 sp = GetPolarPoint(oRadius, angle); return new List<ITrackerRenderable>(){ new PolylineShape2(a, fp, sp, donutShape) };
                            }
                        }
                        else
                        {
                            if (_getSwapAxes())
                            {
                                double d = _getInnerRadius();
                                return new List<ITrackerRenderable>() { new DonutShape3(a, _getCenter().x, _getCenter().y, d, xAxisView._startAngle(), xAxisView._sweep, donutShape) };
                            }
                            else
                            {
                                IPoint2 fp = GetPolarPoint(iRadius, _getStartAngle() - Math.PI * 3 / 2); IPoint2 sp = GetPolarPoint(oRadius, _getStartAngle() - Math.PI * 3 / 2);
                                return new List<ITrackerRenderable>() { new PolylineShape2(a, fp, sp, donutShape) };
                            }
                        }
                    }
                    else if (b is IRangePoint)
                    {
                        // Range points get one tracker per end. With swapped axes these are rings
                        // at the outer and inner radius, each tied to that half of the thickness.
                        // Otherwise they are lines at the end and start angle, each tied to that
                        // half of the sweep.
                        AnnularSector donutShape1 = null;
                        AnnularSector donutShape2 = null;
                        if (_getSwapAxes())
                        {
                            donutShape1 = new AnnularSector(_getCenter(), _getRadius(), _getInnerRadius() + (_getRadius() - _getInnerRadius()) / 2, _getStartAngle(), _getSweepAngle());
                            donutShape2 = new AnnularSector(_getCenter(), _getRadius() - (_getRadius() - _getInnerRadius()) / 2, _getInnerRadius(), _getStartAngle(), _getSweepAngle());
                            return new List<ITrackerRenderable>() { new DonutShape3(a, _getCenter().x, _getCenter().y, _getRadius(), xAxisView._startAngle(), xAxisView._sweep, donutShape1), new DonutShape3(a, _getCenter().x, _getCenter().y, _getInnerRadius(), xAxisView._startAngle(), xAxisView._sweep, donutShape2) };
                        }
                        else
                        {
                            double startAngle3 = _getStartAngle() + _getSweepAngle() - Math.PI * 3 / 2;
                            donutShape1 = new AnnularSector(_getCenter(), _getRadius(), _getInnerRadius(), _getStartAngle(), _getSweepAngle() / 2);
                            donutShape2 = new AnnularSector(_getCenter(), _getRadius(), _getInnerRadius(), _getStartAngle() + _getSweepAngle() / 2, _getSweepAngle() / 2);
                            IPoint2 eeh1 = GetPolarPoint(iRadius, startAngle3); IPoint2 eeh2 = GetPolarPoint(oRadius, startAngle3);
                            IPoint2 eeh3 = GetPolarPoint(iRadius, _getStartAngle() - Math.PI * 3 / 2); IPoint2 eeh4 = GetPolarPoint(oRadius, _getStartAngle() - Math.PI * 3 / 2);
                            return new List<ITrackerRenderable>() { new PolylineShape2(a, eeh1, eeh2, donutShape2), new PolylineShape2(a, eeh3, eeh4, donutShape1) };
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Angle 0 gives the point straight above or below the center at y = cy − a, and angles
        /// turn from there.
        /// </summary>
        IPoint2 GetPolarPoint(double a, double b) { double x = _getCenter().x + Math.Sin(b) * a; double y = _getCenter().y - Math.Cos(b) * a; return GeometryFactory.buildPoint(x, y); }

        /// <summary>
        /// The registry holds a single donut attachment agent for this point.
        /// </summary>
        public override AttachmentAgentRegistry _getAttachmentAgentManager() {
 return new AttachmentAgentRegistry(new AttachmentAgent[] { new DonutAttachmentAgent(this) }); }

        /// <summary>
        /// A label view is created only when the point has data label content; otherwise null is
        /// returned.
        /// </summary>
        public override ILabelView _createDataLabelView(DataLabelModel l)
        {
            ITextContent dl = _dataLabel();
            if (dl != null)
            {
                return new DonutPointLabel<DataLabelLayoutBase, DataLabelModel>(this, dl, l);
            }
            return null;
        }

        /// <summary>
        /// Three looked-up interface names resolve to this object; any other name goes to the base
        /// class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string a) { if (a == ResourceStrings.LookupString("徘㈸躸᭺常", 58246) || a == ResourceStrings.LookupString("井撴僸᥺", 60570) || a == ResourceStrings.LookupString("亰整䞸躼㙺地", 57633)) { return this; }return base.queryInterface(a); }

        /// <summary>
        /// Hit-testing uses the spaced sector through _checkRadialBarContains.
        /// </summary>
        public override bool _contains(double a, double b)
        {
            IPoint2 pt = GeometryFactory.buildPoint(a, b);
            return _checkRadialBarContains(pt, _getCenter(), _getRadius(), _getInnerRadius(), _getStartAngle(), _getSweepAngle());
        }
    }
}
