/*
 * Overlay definition for annotations on sized items, which supplies the annotation legend builders
 * to its PointOverlayBuilder base. When the base asks for an expression-based overlay it gets a
 * CoordinateAnnotationOverlayView. When it asks for a list of chart items it gets a
 * PointAnnotationOverlayView, and both views are bound to this definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationOverlayDefinition : PointOverlayBuilder<ISizedItem>
    {
        public AnnotationOverlayDefinition(IPlotDefinition plotDefinition, ISizedItem option) : base(plotDefinition, option, new AnnotationLegendSymbolViewBuilder()) {}

        /// <summary>
        /// A new builder is created on each call.
        /// </summary>
        public override ILegendItemModelBuilder _getLegendItemsBuilder()
        {
            return new AnnotationLegendItemsBuilder2();
        }

        protected override IOverlayItemView CreatePathOverlay(CartesianPlotView3 plotView, IExpression expression)
        {
            return new CoordinateAnnotationOverlayView<CartesianPlotView3, ISizedItem, AnnotationOverlayDefinition>(plotView, this, expression);
        }

        protected override IOverlayItemView CreateListOverlay(CartesianPlotView3 plotView, System.Collections.Generic.List<IChartItem3> items)
        {
            return new PointAnnotationOverlayView<CartesianPlotView3, ISizedItem, AnnotationOverlayDefinition>(plotView, this, items);
        }
    }
}
