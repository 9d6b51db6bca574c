/*
 * Returns a stringifiable value for a token, path and optional index, the same three parts
 * ITokenSyntax holds.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITokenValueProvider : IInterfaceQueryable
    {
        IStringifiable getTokenValue(string token, string path, double? index);

    }
}
