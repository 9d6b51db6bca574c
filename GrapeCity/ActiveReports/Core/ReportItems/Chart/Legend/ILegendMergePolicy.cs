/*
 * Merges a list of legends into a list of legends, guided by an option pick policy.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendMergePolicy : IInterfaceQueryable
    {
        List<ILegend> _merge(List<ILegend> legends, ILegendOptionPickPolicy pickPolicy);
    }
}
