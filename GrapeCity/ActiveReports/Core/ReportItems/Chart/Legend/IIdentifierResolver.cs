/*
 * Resolves an identifier given by name to an untyped value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IIdentifierResolver : IInterfaceQueryable
    {
        object getIdentifierValue(string peprty);
    }
}
