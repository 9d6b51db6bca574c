/*
 * Each method asks an element through queryInterface for a named interface. It returns null when
 * that interface is absent, otherwise an `as` cast of the element itself.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelModelConverter
	{
		public static ParallelSeriesModel _toParallelSeriesModel(IChartElement3 a)
		{
			if (a.queryInterface(ResourceStrings.LookupString("", 58502)) == null)
			{
				return null;
			}
			return a as ParallelSeriesModel;
		}

		public static IStyleContainer _toParallelPointModel(IChartElement3 a)
		{
			if (a.queryInterface(ResourceStrings.LookupString("", 63539)) == null)
			{
				return null;
			}
			return a as IStyleContainer;
		}
	}
}
