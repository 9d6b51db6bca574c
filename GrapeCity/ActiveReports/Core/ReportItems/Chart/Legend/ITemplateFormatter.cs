/*
 * Supplies a default format and format type for expressions, and a string value formatter.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITemplateFormatter : IInterfaceQueryable
    {
        string _getDefaultFormat(IExpressionSyntax syntax);
        string _getDefaultFormatType();
        IValueFormatter _getStringFormatting();
    }
}
