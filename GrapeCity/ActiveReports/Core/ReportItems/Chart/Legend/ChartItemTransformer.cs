/*
 * Passes report items through an upgrade step: any item that is an Import.Models.Chart goes to
 * ChartConverter4.Convert, and any other item is returned unchanged.
 */
using System;
using System.Text;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.ActiveReports.Rdl.Tools.ReportUpgrade;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	class ChartItemTransformer : IReportItemTransformer
	{
		public PageReportModel.ReportItem TransformReportItem(PageReportModel.ReportItem ri)
		{
			var pchart = ri as Import.Models.Chart;
			if (null != pchart)
			{
				return ChartConverter4.Convert(pchart);
			}
			else
			{
				return ri;
			}
		}
	}
}
