/*
 * Holds the legend's data-point items, built on the shared legend item collection from the legend
 * and its source legend.
 */
#pragma warning disable 1591

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataPointCollection : LegendItemCollection<DataPoint2>
	{
		#region constructor.

		public DataPointCollection(ILegend legend, ILegend sourceLegend) : base(legend, sourceLegend)
		{
		}

		#endregion
	}
}
