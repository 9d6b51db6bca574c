using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Lays out a reference line as a closed ring of straight chords at a radius, one vertex at
    /// each tick angle of the radial axis.
    /// </summary>
    internal class CircleSeriesLayout<T0, T1, T2> : ReferenceLineElement<T0, T1, T2>, CartesianReferenceLineOverlayHost, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, CartesianReferenceLineOverlayView where T0 : IReferenceLine where T1 : IOverlayDefinition where T2 : IOverlayOwner, IDefinitionProvider<T1>, IDataSource<T0>
    {
        private double radius;

        #region Constructor

        public CircleSeriesLayout(T2 functionModel, GroupView chartModel, PointGroupDescriptor descriptor)
            : base(functionModel, chartModel, descriptor)
        {
        }

        #endregion Constructor

        /// <summary>
        /// Returns the radius of the shapes model.
        /// </summary>
        public double _getRadius()
        {
            return radius;
        }

        protected override void LayoutCore(IChartRenderer a, IRenderContext b)
        {
            // Compute the radius.
            CartesianGroupView oIGroupView = groupView._getCartesianGroupView();
            IAxisView horizontalAxisView = oIGroupView._horizontalAxisView();
            IAxisView verticalAxisView = oIGroupView._verticalAxisView();
            System.Nullable<double> value = this._value();
            // A value that can't be mapped leaves the line out, as in the other layouts,
            // which check HasValue first.
            System.Nullable<double> mapped = horizontalAxisView._scaleModel._value(value);
            if (!mapped.HasValue)
            {
                return;
            }
            radius = mapped.Value;

            // Compute the math function.
            IPointData basePoints = ComputePoints(verticalAxisView as IRadialAxisView, radius);
            // When no points are produced the previous shape is kept, because shape is only
            // assigned here.
            if (basePoints._xs != null && basePoints._ys != null)
            {
                shape = new PolylineShape(ArrayExtensions.Map<IPoint2, double>(basePoints._xs, (double x, int i) => GeometryFactory.buildPoint(x, ArrayExtensions.Get<double>(basePoints._ys, i))), getStrokeWidth());
            }
        }

        /// <summary>
        /// Computes the points of a sequence of lines at the given distance from the center (x, y),
        /// passing through the angle of each tick of the polar axis.
        /// </summary>
        /// <param name="polarAreaView">The polar axis view, to take the ticks and the center from.</param>
        /// <param name="value">The distance of the points from the center.</param>
        private IPointData ComputePoints(IRadialAxisView polarAreaView, double value)
        {
            // A radius below zero or past the plot's outer radius gives no points, so the line is
            // hidden instead of being drawn outside the plot.
            if (value < 0 || value > polarAreaView._radius)
            {
                return new PathData(new List<double>(), new List<double>());
            }

            // Vertices follow the tick angles, so with ticks at 0, 90, 180 and 270 degrees the
            // ring is a square, not a circle.
            List<double> ticks = polarAreaView._scaleModel._ticks();

            List<double> xcoords = new List<double>();
            List<double> ycoords = new List<double>();
            for (int i = 0; i < ticks.Count; i++)
            {
                double tick = ArrayExtensions.Get<double>(ticks, i);
                System.Nullable<double> angle = polarAreaView._scaleModel._value(tick);
                // Throws if a tick can't be mapped to an angle.
                double theta = angle.Value;

                ArrayExtensions.Append<double>(xcoords, new[] { MathHelper.cos(theta) * value + polarAreaView.CenterX });
                ArrayExtensions.Append<double>(ycoords, new[] { MathHelper.sin(theta) * value + polarAreaView.CenterY });
            }
            if (xcoords.Count > 1)
            {
                ArrayExtensions.Append<double>(xcoords, new[] { xcoords[0] });
                ArrayExtensions.Append<double>(ycoords, new[] { ycoords[0] });
            }

            return new PathData(xcoords, ycoords);
        }
    }
}
