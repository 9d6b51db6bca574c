/*
 * Picks the colour of a legend symbol through one lazily created shared builder.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendSymbolColorBuilder : ILegendSymbolColorBuilder
    {
		private static ILegendSymbolColorBuilder _instance;

		/// <summary>
		/// Synchronized locks the method, so concurrent first calls still create a single instance.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
		public static ILegendSymbolColorBuilder _defaultLegendSymbolColorBuilder()
		{
			if (_instance == null)
				_instance = new LegendSymbolColorBuilder();
			return _instance;
		}

		public IColor _buildLegendSymbolColor(ILegendSymbolView symbolView)
		{
			var itemView = symbolView._legendItemView();
			IColor color = itemView._data._color();
			// The legend's icon colour overrides the item's own data colour, and the chart default
			// is used only when both are null.
			if (itemView._getLegendView()._iconColor() != null)
			{
				color = itemView._getLegendView()._iconColor();
			}
			if (color == null)
			{
				color = ChartColor._defaultStyleColor();
			}
			return color;
		}
    }
}
