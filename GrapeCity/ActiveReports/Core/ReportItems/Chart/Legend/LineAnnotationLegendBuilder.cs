/*
 * Builds legend entries for an annotation overlay, and returns an empty list for any other
 * overlay. A null label yields null and an empty label yields an empty list. A non-empty label
 * yields exactly one LegendSymbolItem, whose symbol style comes from the overlay's annotation
 * style through AnnotationLegendSymbolStyleBuilder.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LineAnnotationLegendBuilder : ILegendItemModelBuilder
  {
		public List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView chartModelCore, ILegendSymbolProvider plotDefinition, IOverlayItemView overlayDefinition)
		{
			if (overlayDefinition is IAnnotationOverlayView)
				return BuildItems(overlayDefinition as IAnnotationOverlayView, chartModelCore, plotDefinition);

			return new List<ILegendItemData>();
    }

        private List<ILegendItemData> BuildItems(IAnnotationOverlayView overlay, IItemizedLegendDataModel legendModel, ILegendSymbolProvider symbolProvider)
		{
			string label = overlay._getAnnotationOverlayOption().label;

			if (label == null)
				return null;

			if (label != "")
			{
				IStyle2 angleLabelStyle = overlay._annotationStyle();
				// The formatter is built with no format string and with the plugin collection of
				// the legend model's definition.
				IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, legendModel._getDefinition()._pluginCollection);

				return new List<ILegendItemData>
				{
					new LegendSymbolItem(legendModel, symbolProvider._legendSymbolViewBuilder, label, formatter, new AnnotationLegendSymbolStyleBuilder(angleLabelStyle))
				};
			}

			return new List<ILegendItemData>();
		}
  }
}
