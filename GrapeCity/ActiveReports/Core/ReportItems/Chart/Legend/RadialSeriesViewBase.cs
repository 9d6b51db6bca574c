/*
 * Lays out a radial parallel plot. Every axis shares one center and radius, and each axis is
 * placed at a further angle before the base layout runs. Axis views are created as RadialAxis
 * instances.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart;
using GrapeCity.ActiveReports.Core.ReportItems;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class RadialSeriesViewBase<T0, T1, T2> : ParallelChartView<T0, T1, T2>, ParallelPlotView, IAxisAware where T0 : ICoordinateSystemHostView where T1 : PlotDefinition2 where T2 : ParallelSeriesView
    {
        public RadialSeriesViewBase(T0 a, T1 b, ChartContext3 c) : base(a, b, c)
        {
        }
        protected override void LayoutCore(IChartRenderer svgStreamWorker, IRectangle layoutResult, IRenderContext csvGroupWorker)
        {
            var rx = ArrayExtensions.asArray<IAxisElement>(_getAxisViews());
            var sd = rx.Count;
            // Total sweep that is split evenly between the axes.
            var ex = EmbeddedArrays.GetDouble(18);
            if (sd > EmbeddedArrays.GetInt(0))
            {
                var mfy = EmbeddedArrays.GetDouble(0);
                var ueu = EmbeddedArrays.GetDouble(24);
                // The center is taken from the layout bounds. The radius comes from MathHelper.huy
                // of the scaled width and height. vp is the square around that center.
                var gb = GeometryFactory.buildPoint((layoutResult.left + layoutResult.right) / ueu, (layoutResult.top + layoutResult.bottom) / ueu);
                var gbe = MathHelper.huy(layoutResult.width / ueu, layoutResult.height / ueu);
                var vp = GeometryFactory.buildRectangle(gb.x - gbe, gb.y - gbe, gbe * ueu, gbe * ueu);
                var od = ex / sd;
                foreach (var hae in rx)
                {
                    // Center, radius and angle must be set before _initScale and _layout, which
                    // use them. Each later axis gets an angle one step larger.
                    hae._center = gb;
                    hae._radius = gbe;
                    hae._degree = mfy;
                    hae._initScale();
                    hae._layout(svgStreamWorker, vp, csvGroupWorker);
                    mfy += od;
                }
            }
            base.LayoutCore(svgStreamWorker, layoutResult, csvGroupWorker);
        }
        protected override AxisView CreateAxisView(CategoryValue categoryValue, IAxis2 plot, IDimension plotViewOption)
        {
            return new RadialAxis(this, plot, categoryValue, plotViewOption);
        }
    }
}
