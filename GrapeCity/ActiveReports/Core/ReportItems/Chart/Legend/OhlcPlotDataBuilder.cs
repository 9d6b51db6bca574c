/*
 * Chooses the plot data builders for an OHLC plot: category data goes through CartesianDataBuilder
 * and values through CandlestickSeriesBuilder. No series-level builder exists, because
 * CreateSeriesPlotData returns null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OhlcPlotDataBuilder : PlotDataBuilder<SeriesDefinition>
    {
        protected override IPlotData CreateCategoryPlotData(SeriesDefinition viewArea, PlotContext parent, IDataSource2 plotDef)
        {
            return new CartesianDataBuilder(viewArea, plotDef, parent);
        }

        protected override IPlotData CreateSeriesPlotData(SeriesDefinition viewArea, IDataSource2 plotDef)
        {
            return null;
        }

        protected override IPlotData CreateValuePlotData(SeriesDefinition viewArea, IDataSource2 plotDef)
        {
            return new CandlestickSeriesBuilder(viewArea, plotDef);
        }
    }
}
