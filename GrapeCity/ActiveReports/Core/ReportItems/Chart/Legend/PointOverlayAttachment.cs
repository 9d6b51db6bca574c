/*
 * Positions the shapes of an overlay attached to a single chart point on a radial or polygonal
 * plot. _filter limits the attachment to unswapped points on such plots. pointAttachmentInfo
 * starts from the point's center, found from its annotation bounds or, for donut points, on the
 * donut shape. UpdatePosition then turns that center into an angle and radius about the horizontal
 * radial axis, optionally moves it to the variability join value, and passes angle and radius to
 * the overlay's plus and minus shapes. _onAttached registers the attached overlay view with the
 * point.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointOverlayAttachment : PointAttachmentAgent
    {
        private readonly IPointView _pointView;
        private readonly IOverlayView2 _overlayView;

        public PointOverlayAttachment(IPointView pointView, IOverlayView2 overlayView)
        {
            _pointView = pointView;
            _overlayView = overlayView;
        }

        /// <summary>
        /// Accepts only when axes are not swapped and the plot's axis mode is Polygonal or Radial;
        /// the item argument is not consulted.
        /// </summary>
        public override bool _filter(IInterfaceQueryable item)
        {
            AxisMode axisMode = _pointView._getCartesianSeriesView()._getCartesianGroupView()._getCartesianPlotView()._getAxisMode();
            if (!_pointView._getSwapAxes())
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
            // The four direction vectors start as horizontal and vertical; UpdatePosition may move
            // info.point and reverse the directions.
            var info = new PointAttachmentInfo(GetCenter(), VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector(), VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector());
            UpdatePosition(info);
            return info;
        }

        private void UpdatePosition(PointAttachmentInfo info)
        {
            IAttachmentAxis plus = _overlayView._plus();
            IAttachmentAxis minus = _overlayView._minus();
            IRadialAxisView axisView = _overlayView._getCartesianGroupView()._horizontalAxisView() as IRadialAxisView;
            // Angle and radius are taken about the center of the horizontal axis view, cast to a
            // radial axis view, and the angle is measured against the horizontal unit vector.
            double angle = VectorFactory._buildVector(info.point.x - axisView.CenterX, info.point.y - axisView.CenterY)._angle(VectorFactory._buildHorizontalVector());
            double radius = MathHelper.sqrt((info.point.x - axisView.CenterX) * (info.point.x - axisView.CenterX) + (info.point.y - axisView.CenterY) * (info.point.y - axisView.CenterY));
            // When the join replaces the point, a Y-related error bar turns the join value into an
            // angle on the y axis scale and keeps the radius. Otherwise the join value on the
            // horizontal axis scale becomes the new radius at the same angle. Either way,
            // info.point is rebuilt from these polar coordinates.
            if (_overlayView._variabilityCalculator._replaceJoin())
            {
                if (_overlayView._errorBarOverlayView()._isYRelated())
                {
                    IRadialAxisView valueAxis = _overlayView._getCartesianGroupView()._yAxisView() as IRadialAxisView;
                    double? value = valueAxis._scaleModel._value(_overlayView._varibility().join);
                    angle = (double)value.Value;
                    info.point = GeometryFactory.buildPoint(MathHelper.cos(angle) * radius + valueAxis.CenterX, MathHelper.sin(angle) * radius + valueAxis.CenterY);
                }
                else
                {
                    double? value = axisView._scaleModel._value(_overlayView._varibility().join);
                    double valueRadius = (double)value.Value;
                    radius = valueRadius;
                    info.point = GeometryFactory.buildPoint(MathHelper.cos(angle) * valueRadius + axisView.CenterX, MathHelper.sin(angle) * valueRadius + axisView.CenterY);
                }
            }
            // With only one of the plus and minus shapes present, that shape alone is updated;
            // when both are null, ApplyToShape receives null and changes nothing.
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
            // Two arcs share the same radius and start angle. If one shape is an arc and the other
            // angular, neither branch applies and nothing is set.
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
            if (plusAngular == null || minusAngular == null)
            {
                return;
            }
            // On a reversed scale the directions are flipped once here, shared by both angular
            // shapes, before they receive their angle.
            if (axisView._scaleModel._getReversed())
            {
                info.xDir = info.xDir._reverse();
                info.yDir = info.yDir._reverse();
            }
            plusAngular._setAngle(angle);
            minusAngular._setAngle(angle);
        }

        /// <summary>
        /// Arcs take the radius and start angle, while angular attachments take only the angle,
        /// with the info's directions flipped first on a reversed scale. Any other shape is left
        /// unchanged.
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

        /// <summary>
        /// Chart point views use the center of their annotation bounds. Any other view is tried as
        /// a donut point, and null is returned for views of neither kind.
        /// </summary>
        private IPoint2 GetCenter()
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

        private IPoint2 GetDonutCenter(IPointView pointView)
        {
            if (pointView is DonutPointView)
            {
                DonutPointView donutView = pointView as DonutPointView;
                double angle;
                // Reversal is read from the vertical axis view here, while UpdatePosition uses the
                // horizontal one.
                bool reversed = (_overlayView._getCartesianGroupView()._verticalAxisView() as IRadialAxisView)._scaleModel._getReversed();
                // The start edge is chosen when exactly one of "reversed" and "negative" holds. A
                // positive point on an unreversed scale gets start plus sweep, a negative one gets
                // the start angle, and reversal swaps the two.
                if (reversed != !donutView._isPositive())
                {
                    angle = donutView._getStartAngle();
                }
                else
                {
                    angle = donutView._getStartAngle() + donutView._getSweepAngle();
                }
                // The point sits midway across the ring: an inner radius of 20 and a radius of 60
                // give 40.
                return donutView._getPointCoordOnDonutShape(angle, (donutView._getInnerRadius() + donutView._getRadius()) / 2);
            }
            return null;
        }

        /// <summary>
        /// Called with the overlay view once attached. The view is added to the point's own overlay
        /// item list, one entry per call, with no check for duplicates.
        /// </summary>
        public override void _onAttached(IOverlayView3 view)
        {
            ArrayExtensions.Append<IOverlayView3>(_pointView._overlayItemViews(), new IOverlayView3[] { view });
        }
    }
}
