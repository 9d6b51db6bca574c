/*
 * Places the plus and minus shapes of an error-bar overlay around one data point on a radial or
 * polygonal plot whose axes are swapped. _filter decides whether the attachment applies.
 * pointAttachmentInfo then resolves a center from the point view: annotation bounds for chart
 * points, or a spot on the ring for donut slices. It turns that center into an angle and radius
 * about the horizontal axis center, may replace one of them with the scaled join value, and writes
 * both into the shapes. The point and overlay views given to the constructor are the only state.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Counterpart of PointOverlayAttachment for plots whose axes are swapped. Which axis carries
    /// the angle and which carries the radius trades places accordingly.
    /// </summary>
    internal class ErrorBarOverlayAttachment : PointAttachmentAgent
    {
        /// <summary>
        /// Source of the center point; _onAttached also records attached overlay views on it.
        /// </summary>
        private readonly IPointView _pointView;
        /// <summary>
        /// Supplies the plot, axes, variability calculator and the plus and minus shapes that
        /// UpdatePosition writes to.
        /// </summary>
        private readonly IOverlayView2 _overlayView;

        public override bool _filter(IInterfaceQueryable item)
        {
            // Swap and axis mode are read from the plot of the error-bar overlay, not from the
            // point.
            CartesianPlotView3 plotView = _overlayView._errorBarOverlayView()._getCartesianPlotView();
            AxisMode axisMode = plotView._getAxisMode();
            // Only swapped axes qualify, and then only in Polygonal or Radial mode; every other
            // combination returns false.
            if (plotView._getSwapAxes())
            {
                if (axisMode != AxisMode.Polygonal)
                {
                    return axisMode == AxisMode.Radial;
                }
                return true;
            }
            return false;
        }

        public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable item)
        {
            // Both direction pairs start as horizontal and vertical vectors; UpdatePosition may
            // reverse xDir and yDir and may replace the point.
            var info = new PointAttachmentInfo(ResolveCenter(), VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector(), VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector());
            UpdatePosition(info);
            return info;
        }

        private void UpdatePosition(PointAttachmentInfo info)
        {
            IAttachmentAxis plus = _overlayView._plus();
            IAttachmentAxis minus = _overlayView._minus();
            IRadialAxisView axisView = _overlayView._getCartesianGroupView()._horizontalAxisView() as IRadialAxisView;
            // Angle and radius are the polar coordinates of the resolved center about the
            // horizontal axis center. Example: axis center (100, 100) and point (103, 104) give
            // radius sqrt(9 + 16) = 5.
            double angle = VectorFactory._buildVector(info.point.x - axisView.CenterX, info.point.y - axisView.CenterY)._angle(VectorFactory._buildHorizontalVector());
            double radius = MathHelper.sqrt((info.point.x - axisView.CenterX) * (info.point.x - axisView.CenterX) + (info.point.y - axisView.CenterY) * (info.point.y - axisView.CenterY));
            // With swapped axes the roles invert: a non-Y-related join sets the angle on the X
            // axis, and a Y-related join sets the radius.
            if (_overlayView._variabilityCalculator._replaceJoin())
            {
                if (!_overlayView._errorBarOverlayView()._isYRelated())
                {
                    // The join value, mapped through the X axis scale, becomes the new angle; the
                    // radius is kept, and the point is rebuilt around the X axis's own center.
                    IRadialAxisView valueAxis = _overlayView._getCartesianGroupView()._xAxisView() as IRadialAxisView;
                    double? value = valueAxis._scaleModel._value(_overlayView._varibility().join);
                    angle = (double)value.Value;
                    info.point = GeometryFactory.buildPoint(MathHelper.cos(angle) * radius + valueAxis.CenterX, MathHelper.sin(angle) * radius + valueAxis.CenterY);
                }
                else
                {
                    // Here the join value, scaled by the horizontal axis, replaces the radius
                    // while the angle is kept, and the point is rebuilt at that distance.
                    double? value = axisView._scaleModel._value(_overlayView._varibility().join);
                    double valueRadius = (double)value.Value;
                    radius = valueRadius;
                    info.point = GeometryFactory.buildPoint(MathHelper.cos(angle) * valueRadius + axisView.CenterX, MathHelper.sin(angle) * valueRadius + axisView.CenterY);
                }
            }
            // When only one shape is present, that shape alone gets the values; when both are
            // null, ApplyToShape receives null and sets nothing.
            if (minus == null)
            {
                ApplyToShape(info, plus, axisView, angle, radius);
                return;
            }
            if (plus == null)
            {
                ApplyToShape(info, minus, axisView, angle, radius);
                return;
            }
            // Two arcs get the same radius and start angle, and the direction vectors are left
            // untouched on this path.
            if (plus is IArcShape && minus is IArcShape)
            {
                IArcShape plusArc = plus as IArcShape;
                IArcShape minusArc = minus as IArcShape;
                plusArc._setRadius(radius);
                plusArc._setStart(angle);
                minusArc._setRadius(radius);
                minusArc._setStart(angle);
                return;
            }
            IAngularAttachment plusAngular = plus as IAngularAttachment;
            IAngularAttachment minusAngular = minus as IAngularAttachment;
            // If either shape is not an IAngularAttachment, the method ends without applying
            // anything.
            if (plusAngular == null || minusAngular == null)
            {
                return;
            }
            // One reversal check flips both directions for the pair, before both angles are
            // applied.
            if (axisView._scaleModel._getReversed())
            {
                info.xDir = info.xDir._reverse();
                info.yDir = info.yDir._reverse();
            }
            plusAngular._setAngle(angle);
            minusAngular._setAngle(angle);
        }

        /// <summary>
        /// Single-shape form of the tail of UpdatePosition. An arc gets radius and start angle, and
        /// an angular attachment gets the angle after the same reversal check on xDir and yDir.
        /// Anything else is ignored.
        /// </summary>
        private static void ApplyToShape(PointAttachmentInfo info, IAttachmentAxis shape, IRadialAxisView axisView, double angle, double radius)
        {
            if (shape is IArcShape)
            {
                IArcShape arc = shape as IArcShape;
                arc._setRadius(radius);
                arc._setStart(angle);
                return;
            }
            IAngularAttachment angular = shape as IAngularAttachment;
            if (angular == null)
            {
                return;
            }
            if (axisView._scaleModel._getReversed())
            {
                info.xDir = info.xDir._reverse();
                info.yDir = info.yDir._reverse();
            }
            angular._setAngle(angle);
        }

        public ErrorBarOverlayAttachment(IPointView pointView, IOverlayView2 overlayView)
        {
            _pointView = pointView;
            _overlayView = overlayView;
        }

        /// <summary>
        /// Views that are not IChartPointView go to GetDonutCenter, which yields null unless the
        /// view is a DonutPointView.
        /// </summary>
        protected IPoint2 ResolveCenter()
        {
            IPointView pointView = _pointView;
            if (pointView is IChartPointView)
            {
                return GetPointCenter(pointView as IChartPointView);
            }
            return GetDonutCenter(pointView);
        }

        private IPoint2 GetPointCenter(IChartPointView pointView)
        {
            return GetAnnotationBounds(pointView).center;
        }

        /// <summary>
        /// The marker sits at the slice's mid-angle, on the inner or outer radius. Inner radius
        /// when exactly one of reversed horizontal axis or negative value holds. Example: start 30,
        /// sweep 60 gives angle 60.
        /// </summary>
        private IPoint2 GetDonutCenter(IPointView pointView)
        {
            if (pointView is DonutPointView)
            {
                DonutPointView donutView = pointView as DonutPointView;
                double angle = donutView._getStartAngle() + donutView._getSweepAngle() / 2;
                double radius;
                // Reversal is read from the horizontal axis of the overlay's group view, the same
                // axis UpdatePosition uses as its center.
                bool reversed = (_overlayView._getCartesianGroupView()._horizontalAxisView() as IRadialAxisView)._scaleModel._getReversed();
                if (reversed != !donutView._isPositive())
                {
                    radius = donutView._getInnerRadius();
                }
                else
                {
                    radius = donutView._getRadius();
                }
                // The chosen radius is raised to a stored minimum, so a marker on a thin or zero
                // inner radius is not placed at the ring centre.
                double minRadius = EmbeddedArrays.GetDouble(48);
                if (radius < minRadius)
                {
                    radius = minRadius;
                }
                return donutView._getPointCoordOnDonutShape(angle, radius);
            }
            return null;
        }

        /// <summary>
        /// Adds the newly attached overlay view to the point view's overlay item views through
        /// ArrayExtensions.Append.
        /// </summary>
        public override void _onAttached(IOverlayView3 view)
        {
            ArrayExtensions.Append<IOverlayView3>(_pointView._overlayItemViews(), new IOverlayView3[] { view });
        }
    }
}
