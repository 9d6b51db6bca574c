/*
 * Builds the drawing style of one legend symbol by applying its sources in a fixed order: the
 * symbol colour, the chart-wide configured style, the data point style, the selected or unselected
 * style, optional symbol settings, then the filtered-out style. Inherited helpers find a style
 * shared by all points the legend item stands for, which is merged into the symbol's own options
 * first. A single shared instance comes from the synchronized accessor.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendSymbolStyleBuilder4 : LegendSymbolStyleBuilderBase, ILegendSymbolStyleBuilder
    {
		private static ILegendSymbolStyleBuilder _instance;

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static ILegendSymbolStyleBuilder _defaultLegendSymbolStyleBuilder()
		{
			if (_instance == null)
				_instance = new LegendSymbolStyleBuilder4();
			return _instance;
		}

		public override IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext context, bool includeSymbolStyle)
		{
			System.Nullable<double> noValue = null;
			// Starts from a style with every optional value left unset.
			var style = StyleBuilder._buildStyle(noValue, null, noValue, null, noValue, null, default(System.Nullable<bool>));

			var fillColor = symbolView._colorBuilder._buildLegendSymbolColor(symbolView);
			if (fillColor != null)
			{
				// One colour serves as both fill and stroke, and later layers may still replace
				// either.
				style.fill = fillColor;
				style.stroke = fillColor;
			}
			ChartStyleConverter._applyStyleOption(style, symbolView._legendItemView()._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().style);

			var ptStyle = symbolView._getDataPointStyleOption();
			var selectedStyle = symbolView._getSelectedStyle();
			var unselectedStyle = symbolView._getUnselectedStyle();

			var ptStyleMerged = GetCommonStyle(symbolView);
			var selectedStyleMerged = GetCommonSelectedStyle(symbolView);
			var unselectedStyleMerged = GetCommonUnselectedStyle(symbolView);

			// Common styles of all related points are merged with the symbol's own options before
			// any of them are applied.
			StyleOptionMerger._mergeDataPointStyleOption(ptStyle, ptStyleMerged);
			StyleOptionMerger._mergeSelectionStyleOption(selectedStyle, selectedStyleMerged);
			StyleOptionMerger._mergeSelectionStyleOption(unselectedStyle, unselectedStyleMerged);

			ChartStyleConverter._applyDataPointStyleOption(style, ptStyle);

			var hasSelection = symbolView._legendItemView()._getLegendView()._getPlotAreaView()._hasSelection();
			// With a selection in the plot, a selected item gets the selected style. An unselected
			// item gets the unselected style only if it has related views; otherwise neither
			// applies.
			if (hasSelection)
			{
				if (symbolView._legendItemView()._isSelected())
				{
					ChartStyleConverter._applyDataPointStyleOption(style, selectedStyle);
				}
				else if (symbolView._legendItemView()._getRelatedViewCount() > 0)
				{
					ChartStyleConverter._applyDataPointStyleOption(style, unselectedStyle);
				}
			}

			if (includeSymbolStyle)
			{
				ChartStyleConverter._applyDataPointSymbolStyleOption(style, ptStyle);
				if (hasSelection)
				{
					if (symbolView._legendItemView()._isSelected())
					{
						ChartStyleConverter._applyDataPointSymbolStyleOption(style, selectedStyle);
					}
					else if (symbolView._legendItemView()._getRelatedViewCount() > 0)
					{
						ChartStyleConverter._applyDataPointSymbolStyleOption(style, unselectedStyle);
					}
				}
			}

			ILegendItemView _dataView = symbolView._legendItemView();
			// Filtered-out items get their style last, so it is applied over everything above.
			if (_dataView._data._filtered)
			{
				StyleBuilder._applyStyle(style, _dataView._filteredOutSymbolStyle);
			}
			return style;
		}
    }
}
