/*
 * Lays out a reference line on a radar chart as a radial spoke. The value maps through the
 * vertical axis to an angle, and the horizontal axis maximum and minimum map to the spoke's two
 * distances from the group's center. LayoutCore writes both ends into the inherited xs and ys
 * lists and builds the polyline from them. If any mapping fails, the lists stay empty and the
 * shape has no points.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RadarSeriesLayout<T0, T1, T2> : ReferenceLineElement<T0, T1, T2> where T0 : IReferenceLine where T1 : IOverlayDefinition where T2 : IOverlayOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        #region Constructor

        public RadarSeriesLayout(T2 functionModel, GroupView chartModel, PointGroupDescriptor descriptor)
            : base(functionModel, chartModel, descriptor)
        {
        }

        #endregion Constructor

        #region Method

        protected override void LayoutCore(IChartRenderer a, IRenderContext b)
        {
            // Compute the math function.
            this.xs = new List<double>();
            this.ys = new List<double>();

            CartesianGroupView oIGroupView = groupView._getCartesianGroupView();
            IAxisView horizontalAxisView = oIGroupView._horizontalAxisView();
            IAxisView verticalAxisView = oIGroupView._verticalAxisView();
            System.Nullable<double> value = _value();
            double cx = oIGroupView.CenterX();
            double cy = oIGroupView.CenterY();

            // Compute the limits.
            System.Nullable<double> p1 = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._maximum);
            System.Nullable<double> p2 = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._minimum);
            System.Nullable<double> p3 = verticalAxisView._scaleModel._value(value);

            // Find the coordinate points for the functional line.
            if (p1.HasValue && p2.HasValue && p3.HasValue)
            {
                // Each end is a polar-to-Cartesian conversion around (cx, cy). For example, with
                // center (100, 100), angle 0 and distances 80 and 0, the ends are (180, 100) and
                // (100, 100).
                HashHelper._assignValueToArray<double>(this.xs, 0, MathHelper.cos(p3) * p1.Value + cx, 2);
                HashHelper._assignValueToArray<double>(this.xs, 1, MathHelper.cos(p3) * p2.Value + cx, 2);
                HashHelper._assignValueToArray<double>(this.ys, 0, MathHelper.sin(p3) * p1.Value + cy, 2);
                HashHelper._assignValueToArray<double>(this.ys, 1, MathHelper.sin(p3) * p2.Value + cy, 2);
            }

            // Pairs xs[i] with ys[i], so the spoke has two points, or none when a mapping failed.
            this.shape = new PolylineShape(ArrayExtensions.Map<IPoint2, double>(this.xs, (double d, int i) => GeometryFactory.buildPoint(d, ArrayExtensions.Get<double>(this.ys, i))), this.getStrokeWidth());
        }

        #endregion Method
    }
}
