/*
 * Narrows a chart element to a Cartesian series or point model. It returns null unless the
 * element's queryInterface reports the matching interface, and otherwise casts with as.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianModelConverter
	{
		public static ICartesianSeriesModel _toCartesianSeriesModel(IChartElement3 a)
		{
			if ((a.queryInterface(ResourceStrings.LookupString("", 60922)) == null ? 0 : 1) == 0)
			{
				return null;
			}
			return a as ICartesianSeriesModel;
		}
		public static DataBinding _toCartesianPointModel(IChartElement3 a)
		{
			if ((a.queryInterface(ResourceStrings.LookupString("", 60568)) == null ? 0 : 1) == 0)
			{
				return null;
			}
			return a as DataBinding;
		}
	}
}
