/*
 * Legend item for an itemized legend that also carries the view factory and the style builder used
 * to draw its symbol. Both are stored as given and returned unchanged.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendSymbolItem : LegendItem<IItemizedLegendDataModel>, ILegendSymbolDefinition, ILegendItemData, ILegendSymbolData, ILegendItemColor, IInterfaceQueryable
	{
		private readonly ILegendSymbolViewFactory viewFactory;
		private readonly ILegendSymbolStyleBuilder styleBuilder;

		/// <summary>
		/// dataModel, name and formatter go to the LegendItem base; viewFactory and styleBuilder
		/// are kept only here and are not null-checked.
		/// </summary>
		public LegendSymbolItem(IItemizedLegendDataModel dataModel, ILegendSymbolViewFactory viewFactory, string name, IValueFormatter formatter, ILegendSymbolStyleBuilder styleBuilder)
			: base(dataModel, name, formatter)
		{
			this.viewFactory = viewFactory;
			this.styleBuilder = styleBuilder;
		}

		public ILegendSymbolStyleBuilder _getLegendSymbolStyleBuilder()
		{
			return styleBuilder;
		}

		/// <summary>
		/// This override is how the legend obtains the factory that builds this item's symbol view.
		/// </summary>
		public override ILegendSymbolViewFactory _getLegendSymbolViewBuilder()
		{
			return viewFactory;
		}
	}
}
