/*
 * Evaluates a parsed syntax of type TSyntax in a queryable context, using a list of plugin
 * settings and the plugin registry, to a TResult.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IExpressionEvaluator<TSyntax, TContext, TResult> where TSyntax : IExpressionSyntax where TContext : IInterfaceQueryable
    {
        TResult evaluate(TSyntax syntax, TContext context, List<IPlugin> settings, PluginRegistry pluginCollection);
    }
}
