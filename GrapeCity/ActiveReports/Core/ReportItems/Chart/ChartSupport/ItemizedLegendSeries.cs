/*
 * Legend series for an itemized legend entry, holding the symbol view builder, symbol style
 * builder and title provider it was given. Its title is an explicitly applied option text if there
 * is one; otherwise the provider is called on each request.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class ItemizedLegendSeries : cdo<ILegendItemData>, cfa, cef, cej, cec, ChartRenderState
    {
        private readonly ISymbolViewBuilder __labelViewBuilder;
        private readonly ISymbolStyleBuilder __styleBuilder;
        private readonly TitleProvider __getTitle;
        private string __title;
		
		public ItemizedLegendSeries(ILegendItemData plugin, TitleProvider getTitle, ISymbolViewBuilder labelViewBuilder, dde chartPaletteColors, ISymbolStyleBuilder styleBuilder)
			: base(plugin, getTitle(), chartPaletteColors)
		{
			this.__getTitle = getTitle;
			this.__labelViewBuilder = labelViewBuilder;
			this.__styleBuilder = styleBuilder;
        }

        public ISymbolStyleBuilder _getLegendSymbolStyleBuilder()
        {
            return this.__styleBuilder;
        }

        public override ISymbolViewBuilder _getLegendSymbolViewBuilder()
        {
            return this.__labelViewBuilder;
        }

        public override void _applyOption(zi opt)
        {
            // A null option or null text keeps any earlier title, and the option is still passed
            // to the base class in every case.
            if (opt != null && opt.text != null)
            {
                this.__title = opt.text;
            }
            base._applyOption(opt);
        }

        public override string _title()
        {
            // An applied title wins; without one the provider is called again, so its result can
            // change between calls.
            if (this.__title != null)
            {
                return this.__title;
            }
            return this.__getTitle();
        }

        public override ILegendItemLabelViewBuilder _getLegendItemLabelViewBuilder()
        {
            // Every series returns the same shared label view builder instance.
            return LegendItemLabelViewBuilder._legendItemLabelViewBuilder();
        }
    }
}
