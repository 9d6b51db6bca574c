/*
 * Picks the fill color for a legend symbol through a fixed precedence. Each later non-null source
 * overrides the earlier ones. The legend view's icon color beats the item's own color. The item's
 * color beats the color of related points, which is consulted only for shape-only legends. When
 * all are null, the chart's default style color is returned. A single shared instance is created
 * lazily.
 */
using GrapeCity.DataVisualization.Options;
using System.Runtime.CompilerServices;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendSymbolColorBuilder2 : ILegendSymbolColorBuilder
	{
		private static ILegendSymbolColorBuilder instance;

		/// <summary>
		/// Synchronized, so concurrent first calls cannot create two instances.
		/// </summary>
		[MethodImpl(MethodImplOptions.Synchronized)]
		public static ILegendSymbolColorBuilder _legendSymbolColorBuilder()
		{
			if (LegendSymbolColorBuilder2.instance == null)
			{
				LegendSymbolColorBuilder2.instance = new LegendSymbolColorBuilder2();
			}
			return LegendSymbolColorBuilder2.instance;
		}

		public IColor _buildLegendSymbolColor(ILegendSymbolView symbolView)
		{
			ILegendItemView itemView = symbolView._legendItemView();
			IColor color = null;
			// Related point colors are used only when the legend encodes shape but not color.
			// Otherwise the item's own color is expected to provide it.
			if (LegendHelper._isType(itemView._data._getIItemizedLegendDataModel(), new LegendType?(LegendType.Shape)))
			{
				if (!LegendHelper._isType(itemView._data._getIItemizedLegendDataModel(), new LegendType?(LegendType.Color)))
				{
					color = LegendHelper._getRelatedPointViewsColor(symbolView);
				}
			}
			IColor dataColor = itemView._data._color();
			if (dataColor != null)
			{
				color = dataColor;
			}
			IColor iconColor = itemView._getLegendView()._iconColor();
			if (iconColor != null)
			{
				color = iconColor;
			}
			if (color != null)
			{
				return color;
			}
			return ChartColor._defaultStyleColor();
		}
	}
}
