/*
 * Builds small legend glyphs and the anchor for error bar overlays. ArcShape draws an arc and
 * ArrowShape draws a straight line. Both are centred on their local origin and can add a short
 * tick cap at the far end. Each builds its paths in _renderRefresh and keeps them, and Draw,
 * GetChildPaths and stroke hit testing then use those stored paths, so _renderRefresh must run
 * before Draw. ErrorBarAttachment picks an anchor point on a point view's bounds for non-radial
 * axis modes and registers attached overlays with that point.
 */
using System;
using System.Collections.Generic;

using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// An arc of radius arcRadius around the local origin, starting at startAngle; the forward flag
    /// decides whether the sweep runs toward larger or smaller angles from the start.
    /// </summary>
    internal class ArcShape
    : ShapeBase
    , IArcShape
    , IAttachmentAxis
    {
        /// <summary>
        /// a becomes forward and b becomes showCap, and both are fixed for the object's life;
        /// radius, start and sweep begin at zero, so the arc has no extent until the setters are
        /// called.
        /// </summary>
        public ArcShape(bool a, bool b)
        {
            arcRadius = 0;
            sweepAngle = 0;
            showCap = b;
            forward = a;
            startAngle = 0;
        }

        /// <summary>
        /// The cap length comes from the shared embedded table at the same index ArrowShape uses,
        /// so both shapes draw caps of equal length.
        /// </summary>
        double GetCapSize()
        {
            return EmbeddedArrays.GetDouble(49);
        }

        /// <summary>
        /// Sweep is in radians; NaN is ignored and keeps the previous value, while negative values
        /// are accepted and handled by BuildArcPath.
        /// </summary>
        public double sweep
        {
            get
            {
                return sweepAngle;
            }

            set
            {
                if (!(double.IsNaN(value)))
                {
                    sweepAngle = value;
                }
            }
        }

        /// <summary>
        /// The box covers the whole circle whatever the sweep; a radius of 5 gives left -5, top -5,
        /// width 10, height 10.
        /// </summary>
        public override IRectangle GetBoundingBox()
        {
            return GeometryFactory.buildRectangle(-arcRadius, -arcRadius, 2 * arcRadius, 2 * arcRadius);
        }

        /// <summary>
        /// The junction is the arc's start point on the circle, mapped through the given transform.
        /// </summary>
        public override IPoint2 _junction(ITransformMatrix a, PointAttachmentInfo b)
        {
            return TransformHelper._transformPoint(a, GeometryFactory.buildPoint(Math.Cos(startAngle) * arcRadius, Math.Sin(startAngle) * arcRadius), null);
        }

        /// <summary>
        /// The arc comes first, then the cap; paths not yet built are skipped, so this list is
        /// empty before the first _renderRefresh.
        /// </summary>
        protected override List<IPath> GetChildPaths()
        {
            var paths = new List<IPath>();
            if (arcPath != null)
            {
                ArrayExtensions.Append(paths, new IPath[] { arcPath });
            }

            if (capPath != null)
            {
                ArrayExtensions.Append(paths, new IPath[] { capPath });
            }

            return paths;
        }

        public override void _refresh(IChartRenderer a)
        {
        }

        public override void _renderRefresh(IChartRenderer a)
        {
            // Paths are rebuilt here rather than in _refresh, and the renderer's stroke width is
            // copied into the base shape's strokeWidth.
            arcPath = BuildArcPath();
            var width = a.strokeWidth;
            strokeWidth = width.Value;
            capPath = BuildCapPath();
        }

        /// <summary>
        /// Each branch passes _buildArc a start angle and a non-negative extent. With forward,
        /// start 0 and sweep -1, the arc starts at -1 with extent 1. With backward and sweep 1, it
        /// also starts at -1 with extent 1. With backward and sweep -1, it starts at 0 with extent
        /// 1.
        /// </summary>
        IPath BuildArcPath()
        {
            IPath path;
            if (forward)
            {
                if (sweep < 0)
                {
                    path = PathBuilder2._defaultPathBuilder._buildArc(0, 0, arcRadius, startAngle + sweep, -sweep);
                }
                else
                {
                    path = PathBuilder2._defaultPathBuilder._buildArc(0, 0, arcRadius, startAngle, sweep);
                }
            }
            else
            {
                if (sweep < 0)
                {
                    path = PathBuilder2._defaultPathBuilder._buildArc(0, 0, arcRadius, startAngle, -sweep);
                }
                else
                {
                    path = PathBuilder2._defaultPathBuilder._buildArc(0, 0, arcRadius, startAngle - sweep, sweep);
                }
            }

            return path;
        }

        /// <summary>
        /// The cap is a radial segment at the arc's end angle, centred on the circle. With radius
        /// 10 and cap size 2 it runs from distance 9 to 11 along that angle.
        /// </summary>
        IPath BuildCapPath()
        {
            if (!showCap)
            {
                return null;
            }

            double angle;
            if (forward)
            {
                angle = startAngle + sweep;
            }
            else
            {
                angle = startAngle - sweep;
            }

            double distance = arcRadius - GetCapSize() / 2;
            var commands = new List<IPathCommand>();
            IPoint2 from = GeometryFactory.buildPoint(Math.Cos(angle) * distance, Math.Sin(angle) * distance);
            distance += GetCapSize();
            IPoint2 to = GeometryFactory.buildPoint(Math.Cos(angle) * distance, Math.Sin(angle) * distance);
            IPathCommandBuilder builder = PathCommandBuilder._defaultPathCommandBuilder;
            ArrayExtensions.Append(commands, new IPathCommand[] { builder._buildMoveToPathCommand(from.x, from.y, false, 0, 0) });
            ArrayExtensions.Append(commands, new IPathCommand[] { builder._buildLineToPathCommand(to.x, to.y, false, 0, 0) });
            return PathBuilder2._defaultPathBuilder._buildPath(commands);
        }

        /// <summary>
        /// The cap is drawn whenever showCap is set, which relies on _renderRefresh having built
        /// capPath first.
        /// </summary>
        public override void Draw(IChartRenderer a)
        {
            if (arcPath != null)
            {
                a.drawPath(arcPath, default(PathFillType), default(LineCap), default(LineJoin), null, null);
            }

            if (showCap)
            {
                a.drawPath(capPath, default(PathFillType), default(LineCap), default(LineJoin), null, null);
            }
        }

        public override bool _contain(IPoint2 a)
        {
            return _containStroke(a);
        }

        public double _getStart()
        {
            return startAngle;
        }

        /// <summary>
        /// Angles are in radians, as passed to Math.Cos and Math.Sin; a NaN value is ignored.
        /// </summary>
        public void _setStart(double a)
        {
            if (!(double.IsNaN(a)))
            {
                startAngle = a;
            }
        }

        public double _getRadius()
        {
            return arcRadius;
        }

        /// <summary>
        /// NaN and negative radii are ignored, so arcRadius stays at zero or above.
        /// </summary>
        public void _setRadius(double a)
        {
            if (!(double.IsNaN(a)) && a >= 0)
            {
                arcRadius = a;
            }
        }

        double arcRadius;
        double startAngle;
        readonly bool forward;
        readonly bool showCap;
        double sweepAngle;
        IPath arcPath;
        IPath capPath;
    }

    /// <summary>
    /// A line from the local origin of length Length in the direction angle, flipped by half a turn
    /// when forward is false, with an optional cap across its far end.
    /// </summary>
    internal class ArrowShape
    : ShapeBase
    , IAngularAttachment
    , IAttachmentAxis
    {
        /// <summary>
        /// a becomes forward and b becomes showCap; length and angle start at zero, giving a
        /// zero-length line until they are set.
        /// </summary>
        public ArrowShape(bool a, bool b)
        {
            Length = 0;
            angle = 0;
            showCap = b;
            forward = a;
        }

        double GetCapSize()
        {
            return EmbeddedArrays.GetDouble(49);
        }

        /// <summary>
        /// NaN and negative lengths are ignored and the previous length is kept.
        /// </summary>
        public double Length
        {
            get
            {
                return lineLength;
            }

            set
            {
                if ((!(double.IsNaN(value))) && (value >= 0))
                {
                    lineLength = value;
                }
            }
        }

        /// <summary>
        /// The box spans the origin and the end point. With backward direction, angle 0 and Length
        /// 4, the end is (-4, -0), giving left -4, top 0, width 4 and height 0.
        /// </summary>
        public override IRectangle GetBoundingBox()
        {
            IPoint2 end = GetEndPoint();
            double left = Math.Min(end.x, 0);
            double top = Math.Min(end.y, 0);
            return GeometryFactory.buildRectangle(left, top, Math.Max(end.x, 0) - left, Math.Max(end.y, 0) - top);
        }

        /// <summary>
        /// The junction is the line's origin end, mapped through the given transform.
        /// </summary>
        public override IPoint2 _junction(ITransformMatrix a, PointAttachmentInfo b)
        {
            return TransformHelper._transformPoint(a, GeometryFactory.buildPoint(0, 0), null);
        }

        protected override List<IPath> GetChildPaths()
        {
            var paths = new List<IPath>();
            if (linePath != null)
            {
                ArrayExtensions.Append(paths, new IPath[] { linePath });
            }

            if (capPath != null)
            {
                ArrayExtensions.Append(paths, new IPath[] { capPath });
            }

            return paths;
        }

        public override void _refresh(IChartRenderer a)
        {
        }

        /// <summary>
        /// Paths are rebuilt here, not in _refresh; the stroke width is copied before the cap is
        /// built.
        /// </summary>
        public override void _renderRefresh(IChartRenderer a)
        {
            linePath = BuildLinePath();
            var width = a.strokeWidth;
            strokeWidth = width.Value;
            capPath = BuildCapPath();
        }

        IPath BuildLinePath()
        {
            IPoint2 end = GetEndPoint();
            var commands = new List<IPathCommand>();
            IPathCommandBuilder builder = PathCommandBuilder._defaultPathCommandBuilder;
            ArrayExtensions.Append(commands, new IPathCommand[] { builder._buildMoveToPathCommand(0, 0, false, 0, 0) });
            ArrayExtensions.Append(commands, new IPathCommand[] { builder._buildLineToPathCommand(end.x, end.y, false, 0, 0) });
            return PathBuilder2._defaultPathBuilder._buildPath(commands);
        }

        /// <summary>
        /// The direction is reversed when not forward, matching GetEndPoint, so the cap sits at the
        /// line's end. Its two endpoints are taken along the _perpendicular vector and its reverse,
        /// each call given half the cap size, so the cap is centred on the end.
        /// </summary>
        IPath BuildCapPath()
        {
            double distance = Length;
            Vector2D direction = VectorFactory._buildVector(Math.Cos(angle), Math.Sin(angle));
            if (!forward)
            {
                direction = direction._reverse();
            }

            IPoint2 end = GeometryFactory.buildPoint(direction.X * distance, direction.Y * distance);
            var commands = new List<IPathCommand>();
            Vector2D normal = direction._perpendicular(default(bool?));
            Vector2D from = PointCalculator._endPoint(end.x, end.y, normal, GetCapSize() / 2);
            Vector2D to = PointCalculator._endPoint(end.x, end.y, normal._reverse(), GetCapSize() / 2);
            IPathCommandBuilder builder = PathCommandBuilder._defaultPathCommandBuilder;
            ArrayExtensions.Append(commands, new IPathCommand[] { builder._buildMoveToPathCommand(from.X, from.Y, false, 0, 0) });
            ArrayExtensions.Append(commands, new IPathCommand[] { builder._buildLineToPathCommand(to.X, to.Y, false, 0, 0) });
            return PathBuilder2._defaultPathBuilder._buildPath(commands);
        }

        /// <summary>
        /// Backward negates both components, which is the forward end point turned by half a turn.
        /// </summary>
        IPoint2 GetEndPoint()
        {
            if (forward)
            {
                return GeometryFactory.buildPoint(Math.Cos(angle) * Length, Math.Sin(angle) * Length);
            }

            return GeometryFactory.buildPoint(-Math.Cos(angle) * Length, -Math.Sin(angle) * Length);
        }

        public override void Draw(IChartRenderer a)
        {
            if (linePath != null)
            {
                a.drawPath(linePath, default(PathFillType), default(LineCap), default(LineJoin), null, null);
            }

            // Like ArcShape, this needs capPath to be built by _renderRefresh before drawing with
            // showCap set.
            if (showCap)
            {
                a.drawPath(capPath, default(PathFillType), default(LineCap), default(LineJoin), null, null);
            }
        }

        public override bool _contain(IPoint2 a)
        {
            return _containStroke(a);
        }

        public double _getAngle()
        {
            return angle;
        }

        public void _setAngle(double a)
        {
            if (!(double.IsNaN(a)))
            {
                angle = a;
            }
        }

        double angle;
        double lineLength;
        readonly bool forward;
        readonly bool showCap;
        IPath linePath;
        IPath capPath;
    }

    /// <summary>
    /// Supplies the anchor and direction used to attach an error bar overlay to one point view.
    /// </summary>
    internal class ErrorBarAttachment
    : PointAttachmentAgent
    {
        public ErrorBarAttachment(IPointView a, ErrorBarViewHost b)
        {
            point = a;
            view = b;
        }

        /// <summary>
        /// Attachment is refused when the point's axis mode is Radial or Polygonal; every other
        /// mode passes.
        /// </summary>
        public override bool _filter(IInterfaceQueryable a)
        {
            var mode = point._getAxisMode();
            return !((mode == AxisMode.Radial) || (mode == AxisMode.Polygonal));
        }

        /// <summary>
        /// The x/y directions come from the cartesian group view, and the same pair fills both
        /// direction slots of the result. A point kind with no anchor yields null.
        /// </summary>
        public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable a)
        {
            DirectionPair direction = ChartGeometryHelpers._getXYDirection(view._getCartesianGroupView(), default(double?));
            IPoint2 attachPoint = GetAttachPoint();
            if (attachPoint == null)
            {
                return null;
            }

            return new PointAttachmentInfo(attachPoint, direction.xDir, direction.yDir, direction.xDir, direction.yDir);
        }

        /// <summary>
        /// Chart point views anchor at their bounds centre. Attachment hosts anchor at the middle
        /// of an edge chosen by axis swapping, plot reversal and the point's sign. Unswapped,
        /// unreversed and positive gives the top centre, while a negative point gives the bottom
        /// centre. With axes swapped, the same cases give the right middle and the left middle.
        /// Anything else returns null.
        /// </summary>
        protected virtual IPoint2 GetAttachPoint()
        {
            IRectangle bounds = GetAnnotationBounds(point);
            if (point is IChartPointView)
            {
                return bounds.center;
            }

            if (point is AttachmentHost)
            {
                CartesianPlotView3 plotView = view._errorBarOverlayView()._getCartesianPlotView();
                if (plotView._getSwapAxes())
                {
                    if (plotView._reversed() == !point._isPositive())
                    {
                        return GeometryFactory.buildPoint(bounds.right, bounds.top + bounds.height / 2);
                    }

                    return GeometryFactory.buildPoint(bounds.left, bounds.top + bounds.height / 2);
                }

                if (plotView._reversed() == !point._isPositive())
                {
                    return GeometryFactory.buildPoint(bounds.left + bounds.width / 2, bounds.top);
                }

                return GeometryFactory.buildPoint(bounds.left + bounds.width / 2, bounds.bottom);
            }

            return null;
        }

        /// <summary>
        /// The attached overlay is appended to the list returned by the point's _overlayItemViews.
        /// </summary>
        public override void _onAttached(IOverlayView3 a)
        {
            ArrayExtensions.Append(point._overlayItemViews(), new IOverlayView3[] { a });
        }

        readonly IPointView point;
        /// <summary>
        /// Protected so that subclasses overriding GetAttachPoint can reach the error bar host.
        /// </summary>
        protected readonly ErrorBarViewHost view;
    }
}
