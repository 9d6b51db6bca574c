/*
 * Models one flow of a radial Sankey plot as a band between two node views, drawn as a closed
 * chord: an arc at the start position, a cubic curve to the end position, an arc there, and a
 * curve back. ResetLayoutData asks the link geometry for the polar start and end points and the
 * band's angular width. It must succeed before drawing, hit testing, adorner or layout-shape
 * queries, which otherwise return nothing, false, an empty list or a zero rectangle. Drawing,
 * layout bounds and hit testing all rebuild the same path from the four band corners through
 * BuildChordPath, and hit testing treats an odd count of ray crossings with that path as inside.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RadialSankeyFlowView : BaseView, SankeyFlowView2, SankeyFlowView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IShapeView, ISankeyFlowElement, IShapeDrawer, IStyleProvider
    {
        /// <summary>
        /// Supplies the start point, end point and angular width from the two nodes; created once
        /// in the constructor and queried again on each ResetLayoutData.
        /// </summary>
        readonly SankeyLinkBase linkGeometry;

        /// <summary>
        /// startPoint, endPoint and curveWidthInRadian stay null until ResetLayoutData gets past
        /// both of its early returns, and HasGeometry checks all three.
        /// </summary>
        IPolarPoint startPoint;
        IPolarPoint endPoint;
        /// <summary>
        /// Angular width of the band in radians; each end spans its point's radian plus or minus
        /// half of it.
        /// </summary>
        double? curveWidthInRadian;
        FlowNodeView sourceNode;
        FlowNodeView targetNode;

        public RadialSankeyFlowView(SankeyPlotView3 owner, SankeyFlowData config, FlowNodeView source, FlowNodeView target) : base(owner, config)
        {
            _source = source;
            _target = target;
            linkGeometry = new SankeyLinkGeometry(source, target);
        }

        public IShapeDrawer _getGraphicsShape()
        {
            return this;
        }

        public IPolarPoint _getStart()
        {
            return startPoint;
        }

        public IPolarPoint _getEnd()
        {
            return endPoint;
        }

        public double? _getCurveWidthInRadian()
        {
            return curveWidthInRadian;
        }

        /// <summary>
        /// Corner of the band at the start radius on the lower-angle side, e.g. start (radius 100,
        /// radian 1.0) with width 0.2 gives (100, 0.9), and GetStartUpper gives (100, 1.1).
        /// </summary>
        private IPolarPoint GetStartLower()
        {
            if (HasGeometry())
            {
                var r = startPoint._radius;
                var a = startPoint._radian - _getCurveWidthInRadian().Value / 2;
                return new PolarPoint2(r, a);
            }
            return null;
        }

        private IPolarPoint GetStartUpper()
        {
            if (HasGeometry())
            {
                var r = startPoint._radius;
                var a = startPoint._radian + _getCurveWidthInRadian().Value / 2;
                return new PolarPoint2(r, a);
            }
            return null;
        }

        /// <summary>
        /// The end corners use the same width as the start corners, so both ends of a flow span the
        /// same angle.
        /// </summary>
        private IPolarPoint GetEndLower()
        {
            if (HasGeometry())
            {
                var r = endPoint._radius;
                var a = endPoint._radian - _getCurveWidthInRadian().Value / 2;
                return new PolarPoint2(r, a);
            }
            return null;
        }

        private IPolarPoint GetEndUpper()
        {
            if (HasGeometry())
            {
                var r = endPoint._radius;
                var a = endPoint._radian + _getCurveWidthInRadian().Value / 2;
                return new PolarPoint2(r, a);
            }
            return null;
        }

        bool HasGeometry()
        {
            return startPoint != null && endPoint != null && _getCurveWidthInRadian() != null;
        }

        public IStyle2 _getStyle(IRenderContext state)
        {
            return _calculateStyle(state);
        }

        /// <summary>
        /// The corners go to BuildChordPath in the order start-lower, start-upper, end-lower,
        /// end-upper, which decides which curve joins which corners.
        /// </summary>
        public void _drawShape(IChartRenderer context, IRenderContext state)
        {
            if (!HasGeometry())
                return;
            // Drawing is bracketed by beginTransform and restoreTransform, and the style is
            // cleared before this flow's style is applied.
            context.beginTransform();

            var a = GetStartLower();
            var b = GetStartUpper();
            var c = GetEndLower();
            var d = GetEndUpper();
            StyleBuilder._clearStyle(context);
            StyleBuilder._applyStyle(context, _getStyle(state));
            // When both corner pairs coincide the flow returns to its own position, so the path
            // traces the same arc and the same curve twice; even-odd fill would leave that doubled
            // area empty, so winding fill is used instead.
            context.drawPath(
                BuildChordPath(_sankeyPlotView(), a, b, c, d),
                a.equalsWith(c) && b.equalsWith(d) ? GrapeCity.DataVisualization.Options.PathFillType.Winding : GrapeCity.DataVisualization.Options.PathFillType.EvenOdd);
            context.restoreTransform();
        }


        /// <summary>
        /// Adorner positions are the four band corners converted from polar to plot coordinates.
        /// </summary>
        protected override List<IPoint2> CreateAdornerLocations()
        {
            if (!HasGeometry())
                return new List<IPoint2>();

            var cs = _sankeyPlotView()._getSankeyRadialCoordinateSystemView();
            var a = cs._toPoint(GetStartLower());
            var b = cs._toPoint(GetStartUpper());
            var c = cs._toPoint(GetEndLower());
            var d = cs._toPoint(GetEndUpper());
            var clip = new List<IPoint2>() { a, b, c, d };
            return clip;
        }

        protected override void ResetLayoutData(IChartRenderer context, IRenderContext state)
        {
            base.ResetLayoutData(context, state);

            // 轴视图比例尺未创建
            if (_sankeyPlotView()._getSankeyRadialCoordinateSystemView()._getCenter() == null)
                return;

            // 两个节点的数据位置至少有一个为null时，这条流的数据位置不完整，无法计算出正确结果
            if (_source._getLocation() == null || _target._getLocation() == null)
                return;

            startPoint = linkGeometry._getStartCoordinateValue(this);
            endPoint = linkGeometry._getEndCoordinateValue(this);
            curveWidthInRadian = linkGeometry._getCurveWidthInRadian(this);
            // Runs after the new corners are stored, so the adorners follow the current geometry.
            ResetAdornerLocations();
        }

        protected override void DrawContent(IChartRenderer context, IRenderContext state)
        {
            _getGraphicsShape()._drawShape(context, state);
        }

        /// <summary>
        /// Returns a chord data-point element only when the z-level matches, the point is inside,
        /// and the optional predicate accepts it.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> result)
        {
            if (_zLevel != zLevel)
                return null;

            if (_contains(point.x, point.y))
            {
                var info = new ChartPointElement(point, this, this, GrapeCity.DataVisualization.Options.ElementType.data_point_chord, null);

                if (result == null || result.predicate(info))
                    return info;
            }

            return null;
        }

        /// <summary>
        /// Casts a horizontal ray from (x, y) toward larger x and counts how many times it crosses
        /// the two arcs and two curves of the chord path.
        /// </summary>
        public override bool _contains(double x, double y)
        {
            if (!HasGeometry())
                return false;

            var start = _getStart();
            var curveWidth = _getCurveWidthInRadian().Value;
            var sourceRadius = _getStart()._radius;
            var cs = _sankeyPlotView()._getSankeyRadialCoordinateSystemView();
            var center = cs._getCenter();
            var end = _getEnd();
            // Only crossings right of the point and strictly inside the start band's angular range
            // count, since the arc covers only that part of the circle.
            var intersections = GetHorizontalIntersections(center, sourceRadius, y);

            // A row that misses the start circle, or later the end circle, is reported as outside
            // without testing the curves.
            if (intersections.Count == 0)
                return false;

            var curveDirection = 0;

            foreach (var item in intersections)
            {
                if (item <= x)
                    continue;

                if (!IsAngleInRange(cs, GeometryFactory.buildPoint(item, y), start._radian, curveWidth))
                    continue;

                curveDirection++;
            }

            var targetRadius = _getEnd()._radius;
            var intersections2 = GetHorizontalIntersections(center, targetRadius, y);

            if (intersections2.Count == 0)
                return false;

            foreach (var item in intersections2)
            {
                if (item <= x)
                    continue;

                if (!IsAngleInRange(cs, GeometryFactory.buildPoint(item, y), end._radian, curveWidth))
                    continue;

                curveDirection++;
            }

            var shapes = BuildChordPath(_sankeyPlotView(),
                GetStartLower(), GetStartUpper(), GetEndLower(), GetEndUpper()
            );

            // Command 0 is the move; 1 is the arc ending at the start-upper corner, 2 the curve to
            // the end-lower corner, 3 the arc ending at the end-upper corner, 4 the curve back.
            // Each arc's end point is where the following curve starts.
            var chordCommands = shapes.commands;
            var arc1 = chordCommands[1] as ISvgArcPathCommand;
            var curve1 = chordCommands[2] as ICubicCurvePathCommand;
            var arc2 = chordCommands[3] as ISvgArcPathCommand;
            var curve2 = chordCommands[4] as ICubicCurvePathCommand;

            curveDirection += CountCurveIntersections(arc1.x, arc1.y, curve1.cpx1, curve1.cpy1, curve1.cpx2, curve1.cpy2, curve1.x, curve1.y, x, y);
            curveDirection += CountCurveIntersections(arc2.x, arc2.y, curve2.cpx1, curve2.cpy1, curve2.cpx2, curve2.cpy2, curve2.x, curve2.y, x, y);

            // When start and end coincide, both arcs and both curves are the same, so every
            // crossing was counted twice.
            if (start.equalsWith(end))
                curveDirection /= 2;

            // An odd count means inside: a point in the band hits the boundary once to its right,
            // while a point left of the band hits it twice.
            return curveDirection % 2 == 1;
        }

        /// <summary>
        /// Maps any angle into [0, TwoPi), e.g. -0.5 becomes TwoPi - 0.5.
        /// </summary>
        double NormalizeAngle(double a)
        {
            a %= HashHelper.TwoPi;
            if (a < 0)
                a += HashHelper.TwoPi;
            return a;
        }

        /// <summary>
        /// Solves (x - cx)² + (y - cy)² = r² for x, e.g. centre (0, 0), r = 5, y = 3 gives 16 under
        /// the root and x = 4 and -4. For y = 6 the value is negative and the list is empty.
        /// </summary>
        List<double> GetHorizontalIntersections(IPoint2 circleCenter, double radius, double y)
        {
            var pow = radius * radius - (y - circleCenter.y) * (y - circleCenter.y);

            if (pow < 0)
                return new List<double>();

            var deltaX = Math.Sqrt(pow);
            var x1 = circleCenter.x + deltaX;
            var x2 = circleCenter.x - deltaX;
            var intersection = new List<double>() { x1, x2 };

            return intersection;
        }

        /// <summary>
        /// The range is the open interval r ± curveWidth/2 after normalizing. If it wraps past
        /// zero, e.g. r = 6.2 and width 0.4 giving bounds 6.0 and about 0.117, the test becomes a
        /// &gt; 6.0 or a &lt; 0.117. Equal bounds return false.
        /// </summary>
        bool IsAngleInRange(IPolarCoordinateSystemView cs, IPoint2 vp, double r, double curveWidth)
        {
            var vpPolarPoint = cs._toPolar(vp);

            var a = NormalizeAngle(vpPolarPoint._radian);
            var b = NormalizeAngle(r - curveWidth / 2);
            var c = NormalizeAngle(r + curveWidth / 2);

            if (b < c)
                return b < a && a < c;

            if (b > c)
                return b < a || a < c;

            return false;
        }

        /// <summary>
        /// Finds the parameters where the curve's y equals pointY, then counts those whose x lies
        /// right of pointX.
        /// </summary>
        int CountCurveIntersections(double x, double y, double cpx1, double cpy1, double cpx2, double cpy2,
            double x1, double y1, double pointX, double pointY)
        {
            int intersectionCount = 0;

            {
                var list = new List<double>();
                BezierMath._cubicRootAt(y, cpy1, cpy2, y1, pointY, list);
                intersectionCount += list.Select(v => BezierMath._cubicAt(x, cpx1, cpx2, x1, v)).Where(v => v > pointX).Count();
            }
            return intersectionCount;
        }

        /// <summary>
        /// New radius is r·(1 - reScaling), e.g. 100 scaled by 0.25 becomes 75; the angle is kept.
        /// </summary>
        IPolarPoint ScaleRadius(IPolarPoint tobeScaled, double reScaling)
        {
            var result = tobeScaled.clone();
            result._radius -= result._radius * reScaling;
            return result;
        }

        /// <summary>
        /// Folds an angle into [0, π] as the shorter way around, e.g. 4.0 becomes TwoPi - 4.0 ≈
        /// 2.28, and -1.0 becomes 5.28 and then 1.0.
        /// </summary>
        double FoldAngle(double angle)
        {
            if (angle >= HashHelper.TwoPi)
                return FoldAngle(angle - HashHelper.TwoPi);
            else if (angle < 0)
                return FoldAngle(angle + HashHelper.TwoPi);
            else if (angle > Math.PI)
                return HashHelper.TwoPi - angle;
            else
                return angle;
        }

        public FlowNodeView _source { get => sourceNode; private set => sourceNode = value; }
        public FlowNodeView _target { get => targetNode; private set => targetNode = value; }

        /// <summary>
        /// Returns null when the owner is not a SankeyPlotView3, because of the as cast.
        /// </summary>
        public SankeyPlotView3 _sankeyPlotView()
        {
            return _owner as SankeyPlotView3;
        }

        /// <summary>
        /// An unrotated rectangle around the chord path's bounds, or an all-zero rectangle before
        /// layout.
        /// </summary>
        public RotatedRectangle _getLayoutShape()
        {
            if (!HasGeometry())
                return new RotatedRectangle(0, 0, 0, 0, 0);

            var owner = _sankeyPlotView();

            var commands = BuildChordPath(owner, GetStartLower(), GetStartUpper(), GetEndLower(), GetEndUpper());

            var bound = PathBoundsBuilder._defaultPathBoundRectangleBuilder._buildPathBoundRectangle(commands);

            return new RotatedRectangle(bound.center.x, bound.center.y, bound.width, bound.height, 0);
        }

        public override SankeyPlotView _getSankeyPlotView()
        {
            return _sankeyPlotView();
        }

        public override SankeyNodeView _getSourceNodeView()
        {
            return _source;
        }

        public override SankeyNodeView _getTargetNodeView()
        {
            return _target;
        }

        public override int _getIndex()
        {
            return _sankeyPlotView()._flowViews.IndexOf(this);
        }

        public override IShape _shape()
        {
            return null;
        }

        /// <summary>
        /// Answers with this view for one looked-up interface id and defers every other id to the
        /// base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string id)
        {
            if (id == ResourceStrings.LookupString("", 61449))
                return this;

            return base.queryInterface(id);
        }

        /// <summary>
        /// Callers pass start-lower, start-upper, end-lower and end-upper, so source and target are
        /// the two start corners and sourceStart and targetStart are the two end corners.
        /// </summary>
        IPath BuildChordPath(SankeyPlotView3 owner, IPolarPoint source, IPolarPoint target, IPolarPoint sourceStart, IPolarPoint targetStart)
        {
            // The plot's sweep option is in degrees, while the corner angles are radians.
            double sweep = HashHelper._degreeToRadian(owner._getSankeyRadialPlotDefinition()._plotConfigOption.sweep);
            var cs = owner._getSankeyRadialCoordinateSystemView();

            var sourcePoint = cs._toPoint(source);
            var targetPoint = cs._toPoint(target);
            var sourceStartPoint = cs._toPoint(sourceStart);
            var targetStartPoint = cs._toPoint(targetStart);

            // sourceAngle is the angular gap the first curve crosses, from start-upper to
            // end-lower, and targetAngle is the gap the second curve crosses, from end-upper back
            // to start-lower.
            var sourceAngle = sourceStart._radian >= target._radian ? sourceStart._radian - target._radian : target._radian - sourceStart._radian;
            var targetAngle = targetStart._radian >= source._radian ? targetStart._radian - source._radian : source._radian - targetStart._radian;
            // Each gap is folded and divided by the sweep, with 0 when the sweep is 0. For
            // example, a gap of 1.5 rad with a 360° sweep gives about 0.239, so that curve's
            // control points sit at about 0.761 of their corners' radii.
            var sourcePercent = sweep == 0 ? 0 : FoldAngle(sourceAngle) / sweep;
            var targetPercent = sweep == 0 ? 0 : FoldAngle(targetAngle) / sweep;

            // Each curve's two control points are its own endpoints pulled toward the centre by
            // that curve's percentage, so curves across wider gaps bend further inward.
            var newSource = ScaleRadius(source, targetPercent);
            var newTarget = ScaleRadius(target, sourcePercent);
            var newSourceStart = ScaleRadius(sourceStart, sourcePercent);
            var newTargetStart = ScaleRadius(targetStart, targetPercent);

            var newSourcePoint = cs._toPoint(newSource);
            var newTargetPoint = cs._toPoint(newTarget);
            var newSourceStartPoint = cs._toPoint(newSourceStart);
            var newTargetStartPoint = cs._toPoint(newTargetStart);

            var commands = new List<IPathCommand>();
            var builder = PathCommandBuilder._defaultPathCommandBuilder;

            // The path starts at start-lower, arcs to start-upper, curves to end-lower, arcs to
            // end-upper, curves back to start-lower and closes; _contains reads the commands by
            // these positions.
            commands.Add(builder._buildMoveToPathCommand(sourcePoint.x, sourcePoint.y, false, 0, 0));
            commands.Add(builder._buildSvgArcToPathCommand(source._radius, target._radius, 0, 0, 1, targetPoint.x, targetPoint.y, false, 0, 0));
            commands.Add(builder._buildCurveToPathCommand(newTargetPoint.x, newTargetPoint.y,
                        newSourceStartPoint.x, newSourceStartPoint.y,
                        sourceStartPoint.x, sourceStartPoint.y, false, 0, 0));
            commands.Add(builder._buildSvgArcToPathCommand(sourceStart._radius, targetStart._radius, 0, 0, 1, targetStartPoint.x, targetStartPoint.y, false, 0, 0));
            commands.Add(builder._buildCurveToPathCommand(newTargetStartPoint.x, newTargetStartPoint.y, newSourcePoint.x, newSourcePoint.y,
                        sourcePoint.x, sourcePoint.y, false, 0, 0));
            commands.Add(builder._buildClosePathCommand());

            var arcPath = PathBuilder2._defaultPathBuilder._buildPath(commands);

            return arcPath;
        }
    }
}
