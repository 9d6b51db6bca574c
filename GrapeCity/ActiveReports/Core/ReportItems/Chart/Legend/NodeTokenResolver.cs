/*
 * Resolves label template tokens for a FlowNodeView: the node's value and weight, and a field of
 * one incoming or outgoing SankeyFlowView2 flow picked by index. Each result is formatted with the
 * resolver's formatter.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;

internal class NodeTokenResolver : TokenResolverBase<FlowNodeView>
{
    public NodeTokenResolver(FlowNodeView nodeView, IValueFormatter formatting) : base(nodeView, formatting) {
    }

    /// <summary>
    /// Returns null for a null or unknown name and for a flow token given without an index.
    /// </summary>
    public override IStringifiable getTokenValue(string name, string field, double? index) {
        if(name == null)
        {
            return null;
        }
        if(name == "")
        {
            return new FormattedValue(node._value, stringFormatting);
        }
        if(name == "")
        {
            return new FormattedValue(ValueConverter2.FromObject(node._weight()), stringFormatting);
        }
        if(name == "")
        {
            if(index.HasValue)
            {
                // The double index is truncated, so 2.9 reads flow 2.
                var incomeIndex = (int)index.Value;
                return GetFlowValue(ArrayExtensions.Get<SankeyFlowView2>(node._incomes, incomeIndex), field, true, stringFormatting);
            }
        }
        if(name == "")
        {
            if(index.HasValue)
            {
                var outcomeIndex = (int)index.Value;
                return GetFlowValue(ArrayExtensions.Get<SankeyFlowView2>(node._outcomes, outcomeIndex), field, false, stringFormatting);
            }
        }
        return null;
    }

    /// <summary>
    /// One field gives the node at the other end of the flow, its source when incoming and its
    /// target when outgoing. The other field gives the flow weight. A null flow or an unknown field
    /// gives null.
    /// </summary>
    private IStringifiable GetFlowValue(SankeyFlowView2 flow, string field, bool isIncome, IValueFormatter formatting) {
        if(flow != null)
        {
            if(field == "")
            {
                return new FormattedValue(isIncome ? flow._source._value : flow._target._value, formatting);
            }
            if(field == "")
            {
                return new FormattedValue((ChartValue)flow._weight, formatting);
            }
        }
        return null;
    }
}
