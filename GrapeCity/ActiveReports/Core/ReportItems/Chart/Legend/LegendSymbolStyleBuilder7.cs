/*
 * Builds the drawing style for a legend symbol by layering options, where each later step
 * overrides the earlier ones. The layers are: base color, plot-area style option, merged
 * data-point style, then selected or unselected style when the plot has a selection, and finally
 * the filtered-out style. The symbol and line variants apply the same three data-point layers
 * through different converters. The comparer override decides how symbols are grouped for the base
 * class's common styles.
 */
using System;
using System.Runtime.CompilerServices;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendSymbolStyleBuilder7 : LegendSymbolStyleBuilderBase, ILegendSymbolStyleBuilder
	{
		private static ILegendSymbolStyleBuilder instance;

		[MethodImpl(MethodImplOptions.Synchronized)]
		public static ILegendSymbolStyleBuilder _legendSymbolStyleBuilder()
		{
			if (LegendSymbolStyleBuilder7.instance == null)
			{
				LegendSymbolStyleBuilder7.instance = new LegendSymbolStyleBuilder7();
			}
			return LegendSymbolStyleBuilder7.instance;
		}

		public override IStyle2 _buildLegendSymbolStyle(ILegendSymbolView symbolView, IRenderContext context, bool isSymbol)
		{
			// Starts from a style with every value unset, so only the layers below determine its
			// contents.
			IStyle2 style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
			IColor color = symbolView._colorBuilder._buildLegendSymbolColor(symbolView);
			// For the line part of a symbol, the related series color replaces the symbol color
			// when one exists.
			if (!isSymbol)
			{
				IColor seriesColor = LegendHelper._getRelatedSeriesViewColor(symbolView);
				if (seriesColor != null)
				{
					color = seriesColor;
				}
			}
			if (color != null)
			{
				style.fill = color;
				style.stroke = color;
			}
			ChartStyleConverter._applyStyleOption(style, symbolView._legendItemView()._getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().style);

			IMarkerStyle dataPointStyle = symbolView._getDataPointStyleOption();
			IMarkerStyle commonStyle = this.GetCommonStyle(symbolView);
			// The common style is merged into dataPointStyle, and that merged object is what the
			// following calls apply.
			StyleOptionMerger._mergeDataPointStyleOption(dataPointStyle, commonStyle);
			ChartStyleConverter._applyDataPointStyleOption(style, dataPointStyle);

			SelectionStyleOption selectedStyle = symbolView._getSelectedStyle();
			SelectionStyleOption commonSelectedStyle = this.GetCommonSelectedStyle(symbolView);
			StyleOptionMerger._mergeSelectionStyleOption(selectedStyle, commonSelectedStyle);

			SelectionStyleOption unselectedStyle = symbolView._getUnselectedStyle();
			SelectionStyleOption commonUnselectedStyle = this.GetCommonUnselectedStyle(symbolView);
			StyleOptionMerger._mergeSelectionStyleOption(unselectedStyle, commonUnselectedStyle);

			// With a selection in the plot area, a selected item takes the selected style. An
			// unselected item takes the unselected style only if it has at least one related view.
			// Items with zero related views keep their normal look.
			bool hasSelection = symbolView._legendItemView()._getLegendView()._getPlotAreaView()._hasSelection();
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
			// isSymbol chooses between the marker converter and the line converter, each applied
			// in the same order: point style, then selection style.
			if (isSymbol)
			{
				ChartStyleConverter._applyDataPointSymbolStyleOption(style, dataPointStyle);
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
			else
			{
				ChartStyleConverter._applyDataPointLineStyleOption(style, dataPointStyle);
				if (hasSelection)
				{
					if (symbolView._legendItemView()._isSelected())
					{
						ChartStyleConverter._applyDataPointLineStyleOption(style, selectedStyle);
					}
					else if (symbolView._legendItemView()._getRelatedViewCount() > 0)
					{
						ChartStyleConverter._applyDataPointLineStyleOption(style, unselectedStyle);
					}
				}
			}
			ILegendItemView itemView = symbolView._legendItemView();
			// Filtered-out items get their style applied last, so it overrides every earlier
			// layer.
			if (itemView._data._filtered)
			{
				StyleBuilder._applyStyle(style, itemView._filteredOutSymbolStyle);
			}
			return style;
		}

		/// <summary>
		/// Symbols that show a marker are compared on line and marker options. Symbols without one
		/// are compared on line options only.
		/// </summary>
		protected override IEquatable<IMarkerStyle> CreateStyleComparer(ILegendSymbolView a)
		{
			if (a._showSymbol())
			{
				return LineWithSymbolStyleComparer._legendSymbolLinePointViewWithSymbolStyleComparer;
			}
			return LineStyleComparer._legendSymbolLinePointViewStyleComparer;
		}
	}
}
