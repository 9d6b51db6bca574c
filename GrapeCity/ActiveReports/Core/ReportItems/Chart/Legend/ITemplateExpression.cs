/*
 * Expression syntax made of a list of template segments.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITemplateExpression : IExpressionSyntax
    {
        List<ITemplateSegment> segments { get; }
    }
}
