/*
 * Turns an annotation overlay into legend entries. The public builder accepts only item views that
 * are IAnnotationOverlayView and hands them to BuildItems, which produces at most one
 * LegendSymbolItem.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AnnotationLegendItemsBuilder2 : ILegendItemModelBuilder
    {
        public System.Collections.Generic.List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView legendItems, ILegendSymbolProvider symbolProvider, IOverlayItemView itemView)
        {
            // Other overlay kinds return null and contribute no legend entries here.
            IAnnotationOverlayView overlayView = itemView as IAnnotationOverlayView;
            if (overlayView != null)
            {
                return BuildItems(overlayView, legendItems, symbolProvider);
            }
            return null;
        }

        /// <summary>
        /// An overlay without a label gets no entry (null, not an empty list). Otherwise the entry
        /// combines the label with a string formatter built from the legend definition's plugin
        /// collection and a symbol style taken from the overlay's annotation style.
        /// </summary>
        private System.Collections.Generic.List<ILegendItemData> BuildItems(IAnnotationOverlayView overlayView, IItemizedLegendDataModel legendModel, ILegendSymbolProvider symbolProvider)
        {
            string label = overlayView._getAnnotationOverlayOption().label;
            if (label != null)
            {
                AnnotationLegendSymbolStyleBuilder styleBuilder = new AnnotationLegendSymbolStyleBuilder(overlayView._annotationStyle());
                IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, legendModel._getDefinition()._pluginCollection);
                return new System.Collections.Generic.List<ILegendItemData>() { new LegendSymbolItem(legendModel, symbolProvider._legendSymbolViewBuilder, label, formatter, styleBuilder) };
            }
            return null;
        }
    }
}
