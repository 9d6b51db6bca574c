/*
 * Lays out a reference line on a polar chart as a segment along one angle, running from the outer
 * radius toward the inner radius. LayoutCore maps the value to an angle through the vertical axis
 * and passes it, with the radial axis view and its reversed flag, to ComputeSectorPoints. That
 * method finds the ticks on either side of the angle and scales both ends so they sit on the
 * straight chords between those ticks rather than on circles. The returned lists replace the
 * inherited xs and ys before the polyline is built.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SectorSeriesLayout<T0, T1, T2> : ReferenceLineElement<T0, T1, T2> where T0 : IReferenceLine where T1 : IOverlayDefinition where T2 : IOverlayOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        #region Constructor

        public SectorSeriesLayout(T2 functionModel, GroupView chartModel, PointGroupDescriptor descriptor)
            : base(functionModel, chartModel, descriptor)
        {
        }

        #endregion Constructor

        #region Method

        protected override void LayoutCore(IChartRenderer a, IRenderContext b)
        {
            // Compute the math function.
            xs = new List<double>();
            ys = new List<double>();

            CartesianGroupView oIGroupView = groupView._getCartesianGroupView();
            IAxisView verticalAxisView = oIGroupView._verticalAxisView();
            System.Nullable<double> value = _value();
            System.Nullable<double> angle = verticalAxisView._scaleModel._value(value);

            if (angle.HasValue)
            {
                IPointData points = ComputeSectorPoints(angle.Value, oIGroupView._verticalAxisView() as IRadialAxisView, verticalAxisView._scaleModel._getReversed());
                xs = points._xs;
                ys = points._ys;
            }

            shape = new PolylineShape(ArrayExtensions.Map<IPoint2, double>(xs, (double d, int i) => GeometryFactory.buildPoint(d, ArrayExtensions.Get<double>(ys, i))), getStrokeWidth());
        }

        /// <summary>
        /// Computes the points of a line along the given angle, from the outer to the inner radius
        /// of the polar area, scaled to the chord between the surrounding ticks.
        /// </summary>
        /// <param name="value">The angle of the line.</param>
        /// <param name="polarAreaView">The polar axis view.</param>
        /// <param name="reversed">Whether the ticks of the axis are reversed.</param>
        private IPointData ComputeSectorPoints(double value, IRadialAxisView polarAreaView, bool reversed)
        {
            double startAngle = polarAreaView._startAngle();
            double endAngle = startAngle + polarAreaView._sweep;

            // An angle outside the span from startAngle to startAngle plus sweep yields empty
            // lists, so the shape has no points.
            if (value < startAngle || value > endAngle)
            {
                return new PathData(new List<double>(), new List<double>());
            }

            List<double> ticks = ArrayExtensions.slice<double>(polarAreaView._scaleModel._ticks());

            // These are the defaults for the tick search: if no tick maps above the angle,
            // nextIndex stays at the last tick.
            double previousIndex = 0;
            double nextIndex = ticks.Count - 1;

            // For a reversed axis, the tick list is scanned from its other end.
            if (reversed)
            {
                ArrayExtensions.reverse<double>(ticks);
            }

            // previousIndex ends at the last tick whose angle is at or below the value, and
            // nextIndex at the first tick strictly above it. For example, tick angles 0, π/2 and π
            // with value π/3 give indexes 0 and 1.
            for (int i = 0; i < ticks.Count; i++)
            {
                double tick = ArrayExtensions.Get<double>(ticks, i);
                System.Nullable<double> tickValue = polarAreaView._scaleModel._value(tick);

                if (tickValue.Value > value)
                {
                    nextIndex = i;
                    break;
                }

                previousIndex = i;
            }

            List<double> xCoords = new List<double>();
            List<double> yCoords = new List<double>();

            double outerRadius = polarAreaView._radius;
            // _innerRadius is used as a fraction of the outer radius.
            double innerRadius = polarAreaView._innerRadius * outerRadius;

            double previousValue = polarAreaView._scaleModel._value(ArrayExtensions.Get<double>(ticks, previousIndex)).Value;
            double nextValue = polarAreaView._scaleModel._value(ArrayExtensions.Get<double>(ticks, nextIndex)).Value;
            double deltaAngle = nextValue - previousValue;
            // Ratio is the distance to the chord between the two ticks, as a fraction of the
            // radius. With ticks at 0 and π/2, an angle of π/4 (the chord middle) gives cos(π/4) /
            // cos(0) ≈ 0.707, while an angle of 0 (on a tick) gives cos(π/4) / cos(π/4) = 1.
            double ratio = MathHelper.cos(deltaAngle / 2) / MathHelper.cos(MathHelper.abs(nextValue - value - deltaAngle / 2));

            // The outer end is added first and the inner end second, both scaled by the same
            // ratio.
            ArrayExtensions.Append<double>(xCoords, new[] { MathHelper.cos(value) * ratio * outerRadius + polarAreaView.CenterX });
            ArrayExtensions.Append<double>(yCoords, new[] { MathHelper.sin(value) * ratio * outerRadius + polarAreaView.CenterY });

            ArrayExtensions.Append<double>(xCoords, new[] { MathHelper.cos(value) * ratio * innerRadius + polarAreaView.CenterX });
            ArrayExtensions.Append<double>(yCoords, new[] { MathHelper.sin(value) * ratio * innerRadius + polarAreaView.CenterY });

            return new PathData(xCoords, yCoords);
        }

        #endregion Method
    }
}
