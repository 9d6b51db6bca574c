/*
 * Uses the annotation's point path to choose how an overlay is anchored, and leaves creating the
 * overlay to subclasses. The path is first tried as an expression and then as a series data list;
 * whichever parses first decides between CreatePathOverlay and CreateListOverlay.
 */
using System.Collections.Generic;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class PointOverlayBuilder<T0> : OverlayLegendBase<T0> where T0 : IAnnotation2
    {


        protected abstract IOverlayItemView CreatePathOverlay (CartesianPlotView3 plotView, IExpression anchor);


        protected abstract IOverlayItemView CreateListOverlay (CartesianPlotView3 plotView, List<IChartItem3> anchors);


        public PointOverlayBuilder (IPlotDefinition plot, T0 annotation, ILegendSymbolViewFactory symbolFactory) : base (plot, annotation, symbolFactory)
        {
        }


        public override IOverlayItemView _buildOverlayView (IPlotView plotView)
        {
            // CartesianPlotView2 is rejected before the CartesianPlotView3 test, so a view of that
            // type never gets an overlay.
            if (plotView is CartesianPlotView2)
            {
                return null;
            }

            if (plotView is CartesianPlotView3)
            {
                string ark_pointPath = null;
                var arl_chart = option;
                ark_pointPath = arl_chart.pointPath;

                // A null or empty point path gives no anchor, so no overlay is built.
                if ((ark_pointPath is null || ark_pointPath == "") == false)
                {
                    var ari_anchor = ExpressionBuilder2._defaultBuilder._build (ark_pointPath);

                    if (ari_anchor != null)
                    {
                        return CreatePathOverlay (plotView as CartesianPlotView3, ari_anchor);
                    }
                    else
                    {
                        // The list parser is tried only when the expression parser returns null;
                        // if both return null, the method falls through to return null.
                        var arj_anchors = SeriesDataBuilder._defaultBuilder._build (ark_pointPath);

                        if (arj_anchors != null)
                        {
                            return CreateListOverlay (plotView as CartesianPlotView3, arj_anchors);
                        }
                    }
                }
            }

            return null;
        }


    }
}
