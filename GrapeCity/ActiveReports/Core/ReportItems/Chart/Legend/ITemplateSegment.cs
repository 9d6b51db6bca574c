/*
 * One piece of a template expression: a syntax, a format string, and evaluation to text in a
 * context with plugin settings and the plugin registry.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ITemplateSegment
    {
        IExpressionSyntax syntaxExpression { get; }
        string format { get; }
        string evaluate(IEvaluationContext context, List<IPlugin> settings, PluginRegistry pluginCollection);
    }
}
