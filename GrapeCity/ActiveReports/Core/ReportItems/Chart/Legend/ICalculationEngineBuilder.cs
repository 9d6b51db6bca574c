/*
 * Queryable factory that builds an ICalculationEngine from a string value and an
 * IIdentityResolver.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ICalculationEngineBuilder : IInterfaceQueryable
    {
        ICalculationEngine buildCalculationEngine(string value, IIdentityResolver model);
    }
}
