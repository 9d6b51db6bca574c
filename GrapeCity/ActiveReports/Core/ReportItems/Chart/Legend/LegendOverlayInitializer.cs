using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Initializes the styles of legend item views and collects the legend items.
	/// </summary>
	internal class LegendOverlayInitializer : SortedLegendBase<LegendItemsView, ILegendItem>
	{
		public LegendOverlayInitializer(LegendItemsView overlayView, ILegendItem overlayAxisDefinition)
		: base(overlayView, overlayAxisDefinition)
		{
		}

		/// <param name="context">report engine context.</param>
		protected override void PrepareLayout(IChartPlot context)
		{
		}

		/// <summary>
		/// Initializes the item styles, then collects the legend items.
		/// </summary>
		/// <param name="context">report engine context.</param>
		protected override void ApplyLayout(IChartPlot context)
		{
			// Every related plot's item styles are initialized before any item is collected, so
			// the item data is built from views that are already styled.
			foreach (var relatedPlotView in legendDataSource._findRelatedPlotViews(context))
			{
				relatedPlotView._traverseOverlayView<IHitItem>(new Handler2<IOverlayItemView, IHitItem>(InitializeItemStyle), null);
			}

			CollectLegendItems(context);
		}

		/// <summary>
		/// Initialize item style.
		/// </summary>
		/// <param name="axisView">item view.</param>
		private void InitializeStyle(IOverlayItemView axisView)
		{
			axisView._initializeStyle();
		}

		private void CollectLegendItems(IChartPlot context)
		{
			// Items are appended in the order the related plots and their overlay views are
			// traversed.
			foreach (var relatedPlotView in legendDataSource._findRelatedPlotViews(context))
			{
				relatedPlotView._traverseOverlayView<IHitItem>(new Handler2<IOverlayItemView, IHitItem>(AddLegendItems), null);
			}
		}

		private void InitializeItemStyle(IOverlayItemView axisView, IHitItem childPlotView)
		{
			InitializeStyle(axisView);
		}

		private void AddLegendItems(IOverlayItemView axisView, IHitItem childPlotView)
		{
			IOverlayDefinition overlayDefinition = axisView._getOverlayDefinition();
			// Overlay views without a legend definition add nothing to the legend.
			if (overlayDefinition is ILegendDefinition)
			{
				ILegendDefinition legendDefinition = overlayDefinition as ILegendDefinition;
				List<ILegendItemData> items = legendDefinition._getLegendItemsBuilder()._buildLegendItemDataModels(legendDataSource, legendDefinition._overlayLegendDefinition, axisView);
				// A null or empty result from the items builder is skipped, so it never clears
				// items already collected.
				if (items != null && items.Count > 0)
				{
					legendDataSource.__items.AddRange(ArrayExtensions.toArray(items));
				}
			}
		}
	}
}
