/*
 * Holds the legend's series items, built on the shared legend item collection from both legends.
 */
#pragma warning disable 1591

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SeriesCollection : LegendItemCollection<ChartSeries2>
	{
		#region constructor.

		public SeriesCollection(ILegend legend, ILegend sourceLegend) : base(legend, sourceLegend)
		{
		}

		#endregion
	}
}
