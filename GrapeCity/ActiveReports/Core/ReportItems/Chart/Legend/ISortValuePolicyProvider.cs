/*
 * Supplies an ISortValueBuilder.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISortValuePolicyProvider : IInterfaceQueryable
    {
        ISortValueBuilder _buildSortValuePolicy();
    }
}
