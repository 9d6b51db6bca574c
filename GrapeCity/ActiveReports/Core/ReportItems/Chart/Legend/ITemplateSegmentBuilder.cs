/*
 * Builds a template segment from an expression string and a format that defaults to null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITemplateSegmentBuilder : IInterfaceQueryable
    {
        ITemplateSegment buildTemplateSegment(string syntaxExpression, string format = null);
    }
}
