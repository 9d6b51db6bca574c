/*
 * Legend symbol for parallel symbol series whose size can be scaled from the related series style.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelSymbolSeriesView : LegendItemSymbolView
    {
        public ParallelSymbolSeriesView(ILegendItemView a, bool b = false, ILegendSymbolColorBuilder c = null, ILegendSymbolStyleBuilder d = null)
            : base(a, b, c, d)
        {
        }

        public override ISize _calculateSymbolSize(IChartRenderer a)
        {
            // Scaling applies only when the legend item has no explicit size, the symbol is shown,
            // and the related series style exists and sets symbolSize. In all other cases the base
            // size calculation is used.
            if (_legendItemView()._data._size.HasValue == false && _showSymbol() == true)
            {
                SeriesStyleOption _cde;

                if ((_cde = LegendHelper._getRelativedSeriesViewStyle(this)) != null)
                {
                    if (_cde.symbolSize.HasValue == true)
                    {
                        // The scale factor passed here is an embedded-table value, not the
                        // symbolSize from the series style.
                        return ComputeScaledSymbolSize(a, EmbeddedArrays.GetDouble(1));
                    }
                }
            }

            return base._calculateSymbolSize(a);
        }
    }
}
