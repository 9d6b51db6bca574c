/*
 * Draws a reference line on a polar chart as a circular arc. The line's value maps through the
 * horizontal axis to a radius, and the vertical axis minimum and maximum map to a start angle and
 * a sweep. LayoutCore keeps these three values in fields and passes them, with the group's center,
 * to _createPolylineShape, which samples the arc into points. _getRadius returns the radius from
 * the most recent successful mapping.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PolylineSeriesLayout<T0, T1, T2> : ReferenceLineElement<T0, T1, T2>, CartesianReferenceLineOverlayHost, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, CartesianReferenceLineOverlayView where T0 : IReferenceLine where T1 : IOverlayDefinition where T2 : IOverlayOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        private double radius;
        private double startAngle;
        private double sweep;

        #region Constructor

        public PolylineSeriesLayout(T2 functionModel, GroupView chartModel, PointGroupDescriptor descriptor)
            : base(functionModel, chartModel, descriptor)
        {
        }

        #endregion Constructor

        #region Method

        protected override void LayoutCore(IChartRenderer a, IRenderContext b)
        {
            CartesianGroupView oIGroupView = groupView._getCartesianGroupView();
            IAxisView horizontalAxisView = oIGroupView._horizontalAxisView();
            IAxisView verticalAxisView = oIGroupView._verticalAxisView();
            System.Nullable<double> value = _value();

            // A value that can't be mapped to a radius leaves the line out.
            System.Nullable<double> mapped = horizontalAxisView._scaleModel._value(value);
            // Returning here leaves both shape and radius as the previous layout set them, since
            // neither is assigned before this point.
            if (!mapped.HasValue)
            {
                return;
            }
            radius = mapped.Value;
            // Sweep is the end angle minus the start angle. If the axis ends map to 0 and π, the
            // arc covers half a circle.
            startAngle = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._minimum).Value;
            sweep = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._maximum).Value - startAngle;

            // A zero sweep gives no arc, so layout stops before a shape is built.
            if (sweep == 0)
            {
                return;
            }

            shape = _createPolylineShape(oIGroupView.CenterX(), oIGroupView.CenterY(), radius, startAngle, sweep, getStrokeWidth(), EmbeddedArrays.GetDouble(52));
        }

        /// <summary>
        /// Builds an arc around (cx, cy) as a polyline, from the start angle over the given sweep.
        /// </summary>
        public IPolylineShape2 _createPolylineShape(double cx, double cy, double arcRadius, double arcStart, double arcSweep, System.Nullable<double> strokeWidth, double segments = 600d)
        {
            List<IPoint2> points = new List<IPoint2>();
            double angle = arcStart;
            double step = arcSweep / segments;

            // The checks before and after the append clamp the last angle to exactly arcStart +
            // arcSweep, so the final point lands on the arc end even when the added steps
            // overshoot. For example, start 0, sweep π and 4 segments give angles 0, π/4, π/2,
            // 3π/4 and π, which is five points. With a negative sweep the first check already
            // holds, so only the end point is produced.
            while (true)
            {
                if (angle - arcStart >= arcSweep)
                {
                    angle = arcStart + arcSweep;
                }

                ArrayExtensions.Append<IPoint2>(points, new[] { GeometryFactory.buildPoint(cx + MathHelper.cos(angle) * arcRadius, cy + MathHelper.sin(angle) * arcRadius) });

                if (angle - arcStart >= arcSweep)
                {
                    break;
                }

                angle += step;
            }

            return new PolylineShape(points, strokeWidth);
        }

        public double _getRadius()
        {
            return radius;
        }

        #endregion Method
    }
}
