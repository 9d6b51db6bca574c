/*
 * Chooses and initializes the series builder for a plot from its value encodings. When there is
 * exactly one encoding, a rankflow encoding gets a ValueSeriesBuilder. A value-field encoding that
 * also has a category encoding gets a SliceSeriesBuilder. In every other case the result is null
 * and no initialization runs.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PlotDataBuilder2 : IPlotDataBuilder<PlotDefinition2>
	{
		public IPlotData _buildPlotData(PlotDefinition2 chartDefinition, IDataSource2 context)
		{
			var plotData = CreateSeriesBuilder(chartDefinition, context);
			if (plotData != null)
			{
				plotData._initialize();
			}
			return plotData;
		}
		
		protected IPlotData CreateSeriesBuilder(PlotDefinition2 chartDefinition, IDataSource2 context)
		{
			var genericEncodingsDefinition = chartDefinition._getGenericEncodingsDefinition();
			IFilterableEncoding valueEncoding;
			IFilterableEncoding[] parallelValueEncodingDefinitions = genericEncodingsDefinition._parallelValueEncodingDefinitions;
			// A null array, an empty one or several parallel value encodings all yield no plot
			// data.
			if (parallelValueEncodingDefinitions != null && parallelValueEncodingDefinitions.Length == 1) {
				valueEncoding = parallelValueEncodingDefinitions[0];
			}
			else {
				return null;
			}
			if (valueEncoding is RankflowEncodingA rankflowEncoding) {
				return new ValueSeriesBuilder(chartDefinition, context, rankflowEncoding);
			}
			if (valueEncoding is IValueFieldEncoding valueFieldEncoding && (genericEncodingsDefinition._getCategoryEncodingDefinition() != null)) {
				return new SliceSeriesBuilder(chartDefinition, context, valueFieldEncoding, genericEncodingsDefinition._getCategoryEncodingDefinition());
			}
			return null;
		}
	}
}
