/*
 * Builds a layout object for a chart element diagram and returns it as a queryable interface.
 */
using System.Drawing.Imaging;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IViewLayoutBuilder : IInterfaceQueryable
    {
        IInterfaceQueryable buildViewLayout(IChartElement3 diagram);

    }
}
