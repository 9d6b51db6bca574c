/*
 * Legend symbol builder that creates ParallelSymbolSeriesView symbols, taking the show-symbol flag
 * from the plot's config option.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelSymbolSeriesFactory : LegendSymbolViewBuilder2
    {
        public ParallelSymbolSeriesFactory(bool a = false, bool b = true)
            : base(a, b)
        {
        }

        protected override ILegendSymbolView CreateDefaultSymbolView(ILegendItemView a, IPlotDefinition b)
        {
            var _ceb = default(bool?);
            // When the plot's symbols option is unset, a flag from the embedded table is used, so
            // the value read next always has a value.
            if ((_ceb = b._plotConfigOption.symbols).HasValue == false)
            {
                _ceb = new bool?(EmbeddedArrays.GetInt(0) != 0);
            }

            return new ParallelSymbolSeriesView(a, _ceb.Value, LegendSymbolColorBuilder2._legendSymbolColorBuilder(), LegendSymbolStyleBuilder7._legendSymbolStyleBuilder());
        }
    }
}
