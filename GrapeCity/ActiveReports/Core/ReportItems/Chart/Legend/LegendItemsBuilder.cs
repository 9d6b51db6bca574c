/*
 * Turns an overlay view into legend entries. When the view is an IOverlayOwner, each of its item
 * views that reports a legend becomes one LegendItem3. All of these entries share a single default
 * string formatter and the symbol provider's view builder, and each gets a style builder made from
 * its item's style. Any other view yields an empty list.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{

	internal class LegendItemsBuilder : ILegendItemModelBuilder
	{
		public List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView legendView, ILegendSymbolProvider symbolProvider, IOverlayItemView overlayView)
		{
			List<ILegendItemData> items = new List<ILegendItemData>();

			if (overlayView is IOverlayOwner)
			{
				List<CartesianReferenceLineOverlayHost> itemViews = ArrayExtensions.asArray<CartesianReferenceLineOverlayHost>((overlayView as IOverlayOwner)._itemViews());

				IValueFormatter formatting = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, legendView._getDefinition()._pluginCollection);

				foreach (CartesianReferenceLineOverlayHost itemView in itemViews)
				{
					if (itemView._hasLegend())
					{
						LegendSymbolStyleBuilder2 styleBuilder = new LegendSymbolStyleBuilder2(itemView._getStyle());

						// The label is wrapped in a lambda, so it is read only when the text is
						// requested, and therefore reflects whatever _updateData has resolved by
						// then.
						ArrayExtensions.Append<ILegendItemData>(items, new ILegendItemData[] { new LegendItem3(legendView, new LegendTextProvider(() => itemView._getLegendLabel()), symbolProvider._legendSymbolViewBuilder, formatting, styleBuilder) });
					}
				}
			}

			return items;
		}

	}
}
