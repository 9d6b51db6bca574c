/*
 * Resolves label template tokens for a NodeView2 node: the node's value, its weight, and a field
 * of one incoming or outgoing flow chosen by index. Each result is wrapped in a FormattedValue
 * with the resolver's formatter. getTokenValue matches the token name and hands flow tokens to
 * GetFlowValue, which picks the field.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;

internal class LinkTokenResolver : TokenResolverBase<NodeView2>
{
    public LinkTokenResolver(NodeView2 nodeView, IValueFormatter formatting) : base(nodeView, formatting) {
    }

    /// <summary>
    /// A null name, an unknown name, or a flow token given without an index yields null.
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
                // The index arrives as a double and is truncated toward zero, so 1.7 selects flow
                // 1.
                var incomeIndex = (int)index.Value;
                return GetFlowValue(ArrayExtensions.Get<FlowView>(node._incomes, incomeIndex), field, true, stringFormatting);
            }
        }
        if(name == "")
        {
            if(index.HasValue)
            {
                var outcomeIndex = (int)index.Value;
                return GetFlowValue(ArrayExtensions.Get<FlowView>(node._outcomes, outcomeIndex), field, false, stringFormatting);
            }
        }
        return null;
    }

    /// <summary>
    /// One field reports the node at the far end of the flow: the source for an incoming flow and
    /// the target for an outgoing one, where a null target gives a null value. The other field
    /// gives the flow weight. A null flow or an unmatched field yields null.
    /// </summary>
    private IStringifiable GetFlowValue(FlowView flow, string field, bool isIncome, IValueFormatter formatting) {
        if(flow != null)
        {
            if(field == "")
            {
                ChartValue value;
                if(!isIncome)
                {
                    value = flow._target == null ? null : flow._target._value;
                }
                else
                {
                    value = flow._source._value;
                }
                return new FormattedValue(value, formatting);
            }
            if(field == "")
            {
                return new FormattedValue((ChartValue)flow._weight, formatting);
            }
        }
        return null;
    }
}
