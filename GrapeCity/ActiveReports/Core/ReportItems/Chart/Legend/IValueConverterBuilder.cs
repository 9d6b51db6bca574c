/*
 * Builds a value converter from a plugin setting.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IValueConverterBuilder : IInterfaceQueryable
    {
        IValueConverter _build(IPlugin setting);
    }
}
