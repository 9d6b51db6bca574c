/*
 * Resolves the Sankey flow view a rule action targets: with no target element, or with either of
 * two accepted element names, it returns GetTarget(); any other name gives null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;
using System.Collections.Generic;

internal class NodeElementSelector : RuleBuilderBase<SankeyFlowView>
{
    public NodeElementSelector(IRule rule, List<IPlugin> plugins, PluginRegistry registry = null) : base(rule, plugins, registry) {
    }

    protected override SankeyFlowView CreateTarget(IRuleAction action) {
        if(action.targetElement != null)
        {
            if(!(action.targetElement == "") && !(action.targetElement == ""))
            {
                return null;
            }
        }
        return GetTarget();
    }
}
