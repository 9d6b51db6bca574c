/*
 * Lays out a Cartesian reference line as a two-point polyline. The line spans the full length of
 * one axis, placed where the line's value maps on the other axis. LayoutCore refills the inherited
 * xs and ys lists, picks the orientation, and stores the polyline in the inherited shape field
 * with the element's stroke width.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LineSeriesLayout<T0, T1, T2> : ReferenceLineElement<T0, T1, T2> where T0 : IReferenceLine where T1 : IOverlayDefinition where T2 : IOverlayOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        #region Constructor

        public LineSeriesLayout(T2 functionModel, GroupView chartModel, PointGroupDescriptor descriptor)
            : base(functionModel, chartModel, descriptor)
        {
        }

        #endregion Constructor

        #region Method

        protected override void LayoutCore(IChartRenderer a, IRenderContext b)
        {
            // Compute the math function.
            xs = new List<double>();
            // Both lists are rebuilt on every layout. If any mapping below fails, they stay empty
            // and the final polyline has no points.
            ys = new List<double>();

            CartesianGroupView oIGroupView = groupView._getCartesianGroupView();
            IReferenceLine oIAxisModel = (IReferenceLine)GetOption();

            IAxisView horizontalAxisView = oIGroupView._horizontalAxisView();
            IAxisView verticalAxisView = oIGroupView._verticalAxisView();

            System.Nullable<double> value = _value();

            // When this holds, the line is vertical: both ends take the x that the value maps to
            // on the horizontal axis, and their y values run from the vertical axis maximum to its
            // minimum. Otherwise the axes swap roles and the line is horizontal.
            if (CombineFlags(IsSwapped(), oIAxisModel.axis == ds.x))
            {
                // Compute the limits.
                System.Nullable<double> p1 = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._maximum);
                System.Nullable<double> p2 = verticalAxisView._scaleModel._value(verticalAxisView._scaleModel._minimum);
                System.Nullable<double> p3 = horizontalAxisView._scaleModel._value(value);

                // Bring each point to its proper position.
                if (p1.HasValue && p2.HasValue && p3.HasValue)
                {
                    // Index 0 is the end at the axis maximum and index 1 the end at its minimum.
                    // For example, if the maximum maps to 10, the minimum to 200 and the value to
                    // 50, the points are (50, 10) and (50, 200).
                    HashHelper._assignValueToArray<double>(this.ys, 0, p1.Value, 2);
                    HashHelper._assignValueToArray<double>(this.ys, 1, p2.Value, 2);
                    HashHelper._assignValueToArray<double>(this.xs, 0, p3.Value, 2);
                    HashHelper._assignValueToArray<double>(this.xs, 1, p3.Value, 2);
                }
            }
            else
            {
                // Compute the limits.
                System.Nullable<double> p1 = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._maximum);
                System.Nullable<double> p2 = horizontalAxisView._scaleModel._value(horizontalAxisView._scaleModel._minimum);
                System.Nullable<double> p3 = verticalAxisView._scaleModel._value(value);

                // Bring each point to its proper position.
                if (p1.HasValue && p2.HasValue && p3.HasValue)
                {
                    HashHelper._assignValueToArray<double>(this.xs, 0, p1.Value, 2);
                    HashHelper._assignValueToArray<double>(this.xs, 1, p2.Value, 2);
                    HashHelper._assignValueToArray<double>(this.ys, 0, p3.Value, 2);
                    HashHelper._assignValueToArray<double>(this.ys, 1, p3.Value, 2);
                }
            }

            // Pairs xs[i] with ys[i], so the shape gets exactly two points or none.
            this.shape = new PolylineShape(ArrayExtensions.Map<IPoint2, double>(this.xs, (double d, int i) => GeometryFactory.buildPoint(d, ArrayExtensions.Get<double>(this.ys, i))), this.getStrokeWidth());
        }

        #endregion Method
    }
}
