/*
 * Builds a render API of a given type from a plugin setting.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IRenderApiBuilder : IInterfaceQueryable
    {
        IRenderApi buildRenderApi(string type, IPlugin setting);
    }
}
