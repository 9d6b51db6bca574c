/*
 * Holds the category values and series list of a categorized plot, plus encoding options; the two
 * getters return the same array references, which stay null until a subclass assigns them.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class CategorizedSeriesBase<TOptions> : EncodedChartBase<PlotDefinition2>, ChartContext3, IPlotData, IInterfaceQueryable where TOptions : IFilterableEncoding
	{
		protected CategoryValue[] categoryValues;

		protected DataSeries2[] seriesList;

		protected readonly TOptions options;

		public CategorizedSeriesBase(PlotDefinition2 plot, IDataSource2 dataSource, TOptions options) : base(plot, dataSource)
		{
			this.options = options;
		}

		public CategoryValue[] _getCategoryValues()
		{
			return categoryValues;
		}

		public DataSeries2[] _getSeriesList()
		{
			return seriesList;
		}
	}
}
