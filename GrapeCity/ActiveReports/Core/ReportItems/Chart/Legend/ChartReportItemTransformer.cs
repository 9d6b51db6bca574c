/*
 * Report-item transformer that replaces a chart report item with the result of
 * ChartConverter.Convert and returns every other item unchanged.
 */
using GrapeCity.ActiveReports.Rdl.Tools.ReportUpgrade;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.ActiveReports.PageReportModel;

    internal class ChartReportItemTransformer : IReportItemTransformer
    {
        public ReportItem TransformReportItem(ReportItem reportItem)
        {
            if(reportItem is Chart chartItem)
            {
                return ChartConverter.Convert(chartItem);
            }

            return reportItem;
        }
    }
}
