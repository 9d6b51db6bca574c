/*
 * Builds a symbol policy from a plugin setting.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ILegendSymbolPolicyProvider : IInterfaceQueryable
    {
        SymbolPolicy _buildLegendSymbolPolicy(IPlugin setting);
    }
}
