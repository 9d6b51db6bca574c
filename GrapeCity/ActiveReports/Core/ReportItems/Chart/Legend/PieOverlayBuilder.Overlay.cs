/*
 * Builds pie annotation overlays from a point path. A path that parses to an expression yields a
 * BarPlotOverlay, and one that parses to a list of chart items yields a BarPointOverlay; both
 * receive this builder as their definition. Legend symbols come from a new LegendSymbolBuilder,
 * and legend items from an AnnotationLegendItemsBuilder.
 */
using System.Collections.Generic;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieOverlayBuilder : PointOverlayBuilder<IRotatedLabel>
    {


        public PieOverlayBuilder (IPlotDefinition plot, IRotatedLabel annotation) : base (plot, annotation, new LegendSymbolBuilder ())
        {
        }


        public override ILegendItemModelBuilder _getLegendItemsBuilder ()
        {
            return new AnnotationLegendItemsBuilder ();
        }


        protected override IOverlayItemView CreatePathOverlay (CartesianPlotView3 plotView, IExpression anchor)
        {
            return new BarPlotOverlay<CartesianPlotView3, IRotatedLabel, PieOverlayBuilder> (plotView, this, anchor);
        }


        protected override IOverlayItemView CreateListOverlay (CartesianPlotView3 plotView, List<IChartItem3> anchors)
        {
            return new BarPointOverlay<CartesianPlotView3, IRotatedLabel, PieOverlayBuilder> (plotView, this, anchors);
        }


    }
}
