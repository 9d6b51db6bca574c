/*
 * Turns an annotation overlay into legend entries. The public builder checks that the overlay is
 * an annotation overlay and passes it to BuildAnnotationItems. That method reads the group
 * annotation options and returns at most one symbol item, labelled with the option's label, styled
 * by its text colour and formatted with the default string formatter.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AnnotationLegendItemModelBuilder : ILegendItemModelBuilder
	{
		public List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView itemsView, ILegendSymbolProvider symbolProvider, IOverlayItemView overlayView)
		{
			if (overlayView is IAnnotationOverlayView)
			{
				return BuildAnnotationItems(overlayView as IAnnotationOverlayView, itemsView, symbolProvider);
			}
			// Any other overlay type yields an empty list, not null.
			return new List<ILegendItemData>();
		}

		private List<ILegendItemData> BuildAnnotationItems(IAnnotationOverlayView annotationView, IItemizedLegendDataModel dataModel, ILegendSymbolProvider symbolProvider)
		{
			IGroupAnnotationOptions options = annotationView._getAnnotationOverlayOption() as IGroupAnnotationOptions;
			string label = options.label;
			// A null label returns null, while an empty label returns an empty list; the colour
			// fallback is worked out first but only used when an item is built.
			if (label == null)
			{
				return null;
			}
			string text = "#000000";
			if (options.textStyle != null && options.textStyle.color != null && options.textStyle.color != "")
			{
				text = options.textStyle.color;
			}
			if (label == "")
			{
				return new List<ILegendItemData>();
			}
			LegendSymbolStyleBuilder5 styleBuilder = new LegendSymbolStyleBuilder5(text);
			IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, dataModel._getDefinition()._pluginCollection);
			return new List<ILegendItemData>
			{
				new LegendSymbolItem(dataModel, symbolProvider._legendSymbolViewBuilder, label, formatter, styleBuilder)
			};
		}
	}
}
