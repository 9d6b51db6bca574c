/*
 * Overlay factory for annotation options that picks an overlay view from the option's point path
 * and the concrete cartesian plot view. The path is first parsed as an expression. When that parse
 * succeeds, only a CartesianPlotView3 that is not a CartesianPlotView2 gets a GroupOverlayView.
 * Series data is read from the path only when the expression parse returns null. Legend symbols
 * come from PlotLegendBuilder and legend items from OverlayLegendItemModelBuilder.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayViewFactory2 : OverlayLegendBase<IAnnotationOptions>
    {

        public OverlayViewFactory2(IPlotDefinition a, IAnnotationOptions b) : base(a, b, new PlotLegendBuilder())
        {
        }

        public override IOverlayItemView _buildOverlayView(IPlotView a)
        {
            IAnnotationOptions b = option;
            // A non-matching type, a null path or a path equal to the literal all yield null.
            if (b.type == "")
            {
                string c = b.pointPath;
                if (c != null && c != "")
                {
                    IExpression d = ExpressionBuilder2._defaultBuilder._build(c);
                    if (d != null)
                    {
                        // A parsed expression never falls back to the series branch, so a plot
                        // view failing this test gets null.
                        if (!(a is CartesianPlotView2) && a is CartesianPlotView3)
                        {
                            return new GroupOverlayView<CartesianPlotView3, IAnnotationOptions, OverlayViewFactory2>(a as CartesianPlotView3, this, d);
                        }
                    }
                    else
                    {
                        List<IChartItem3> e = SeriesDataBuilder._defaultBuilder._build(c);
                        if (e != null)
                        {
                            // CartesianPlotView2 is tested first, so a view that is both types
                            // gets the plain OverlayView and the parsed series list is not passed
                            // on.
                            if (a is CartesianPlotView2)
                            {
                                return new OverlayView<CartesianPlotView2, IAnnotationOptions, OverlayViewFactory2>(a as CartesianPlotView2, this);
                            }
                            if (a is CartesianPlotView3)
                            {
                                return new GroupLookupOverlay<CartesianPlotView3, IAnnotationOptions, OverlayViewFactory2>(a as CartesianPlotView3, this, e);
                            }
                        }
                    }
                }
            }
            return null;
        }

        public override ILegendItemModelBuilder _getLegendItemsBuilder()
        {
            return new OverlayLegendItemModelBuilder();
        }
    }
}
