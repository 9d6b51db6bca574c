/*
 * Builds a legend merge policy from a list of legends; the policy's _merge then takes legends as
 * well.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendMergePolicyProvider : IInterfaceQueryable
    {
        ILegendMergePolicy _buildLegendMergePolicy(List<ILegend> legends);
    }
}
