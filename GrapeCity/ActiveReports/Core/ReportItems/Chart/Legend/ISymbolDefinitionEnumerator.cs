/*
 * Hands out symbol definitions one by one, with a reset and a unique hue flag.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ISymbolDefinitionEnumerator
    {
        // function
        void reset();
        ISymbolDefinition next(bool uniqueHue);
    }
}
