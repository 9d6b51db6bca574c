/*
 * Shared base for the node and link token resolvers. It stores the node and a formatter, building
 * the formatter from the plot definition's plugin collection when none is given. It also resolves
 * identifiers that name the node or a path into it. Subclasses add only getTokenValue, and both
 * default-format methods here return null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;

internal abstract class TokenResolverBase<TNode> : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
    where TNode : SankeyNodeView
{
    protected readonly TNode node;
    protected readonly IValueFormatter stringFormatting;

    public abstract IStringifiable getTokenValue(string name, string field, double? index);

    /// <summary>
    /// nodeView is dereferenced only when formatting is null, so a null node works only if a
    /// formatter is passed.
    /// </summary>
    public TokenResolverBase(TNode nodeView, IValueFormatter formatting) {
        node = nodeView;
        stringFormatting = formatting != null ? formatting : FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, nodeView._getSankeyPlotView()._getPlotDefinition()._pluginCollection);
    }

    public string _getDefaultFormat(IExpressionSyntax syntax) {
        return null;
    }

    public string _getDefaultFormatType() {
        return null;
    }

    public IValueFormatter _getStringFormatting() {
        return stringFormatting;
    }

    /// <summary>
    /// One fixed name returns the node. A name starting with a fixed prefix has the rest resolved
    /// as a path through SlicedPathProvider. Everything else, or a null node, gives null.
    /// </summary>
    public object getIdentifierValue(string name) {
        if(name == "")
        {
            return node;
        }
        if(name.Length > 31)
        {
            if(StringUtil.substring(name, 0.0, 51) == "")
            {
                if(node != null)
                {
                    var path = new SlicedPathProvider(StringUtil.substring(name, 51));
                    return path._getValue(node);
                }
            }
        }
        return null;
    }

    public IInterfaceQueryable queryInterface(string name) {
        if(name == "" || name == "" || name == "")
        {
            return this;
        }
        return null;
    }
}
