/*
 * Reverses the order of the series views, then hands them and the two strings unchanged to the
 * base PointStackLayout method.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class ReversedPointStackLayout : PointStackLayout
    {
        protected override void __nadf55b04cde93a2dd6bc0f29(List<ICartesianSeriesView> seriesViews, string first, string second)
        {
            List<ICartesianSeriesView> reversedViews = ArrayExtensions.reverse(ArrayExtensions.slice(seriesViews));
            base.__nadf55b04cde93a2dd6bc0f29(reversedViews , first , second);
        }
    }
}
