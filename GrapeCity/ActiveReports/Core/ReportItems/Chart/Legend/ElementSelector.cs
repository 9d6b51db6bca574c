/*
 * Resolves the Sankey node view a rule action applies to: with no target element, or with the one
 * accepted element name, it returns GetTarget(); any other name gives null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;
using System.Collections.Generic;

internal class ElementSelector : RuleBuilderBase<SankeyNodeView>
{
    public ElementSelector(IRule rule, List<IPlugin> plugins, PluginRegistry registry = null) : base(rule, plugins, registry) {
    }

    protected override SankeyNodeView CreateTarget(IRuleAction action) {
        if(action.targetElement != null)
        {
            if(!(action.targetElement == ""))
            {
                return null;
            }
        }
        return GetTarget();
    }
}
