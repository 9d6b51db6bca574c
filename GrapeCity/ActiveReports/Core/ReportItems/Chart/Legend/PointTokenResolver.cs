/*
 * Evaluation context for a Sankey node's data label. It resolves value and weight tokens,
 * identifiers that name the node or a path into it, and a default format taken from the label
 * options. Unlike TokenResolverBase, it keeps the label options, so template formatting can fall
 * back to the format value and type configured there. When no formatter is passed, one is built
 * from the plot definition's plugin collection.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;

internal class PointTokenResolver : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
{
    private readonly SankeyNodeView node;
    private readonly IValueFormatter stringFormatting;
    private readonly DataLabelModel labelOptions;

    /// <summary>
    /// When formatting is null, nodeView is dereferenced to reach the plugin collection; options
    /// must be non-null before either default-format method is called.
    /// </summary>
    public PointTokenResolver(SankeyNodeView nodeView, DataLabelModel options, IValueFormatter formatting) {
        node = nodeView;
        labelOptions = options;
        stringFormatting = formatting != null ? formatting : FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, nodeView._getSankeyPlotView()._getPlotDefinition()._pluginCollection);
    }

    /// <summary>
    /// Returns the configured format string, or null when the options have no format or no value;
    /// syntax is not used.
    /// </summary>
    public string _getDefaultFormat(IExpressionSyntax syntax) {
        if(labelOptions.format != null)
        {
            if(labelOptions.format.value != null)
            {
                return labelOptions.format.value;
            }
        }
        return null;
    }

    public string _getDefaultFormatType() {
        if(labelOptions.format != null)
        {
            if(labelOptions.format.type != null)
            {
                return labelOptions.format.type;
            }
        }
        return null;
    }

    public IValueFormatter _getStringFormatting() {
        return stringFormatting;
    }

    /// <summary>
    /// Only two token names are recognised, and both read the node itself; anything else, including
    /// null, gives null.
    /// </summary>
    public IStringifiable getTokenValue(string name, string field, double? index) {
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
            return new FormattedValue((ChartValue)node._weight(), stringFormatting);
        }
        return null;
    }

    /// <summary>
    /// One fixed name returns the node itself. A longer name that starts with a fixed prefix is
    /// read as a path: the text after the prefix goes to SlicedPathProvider, which reads a value
    /// from the node. A null node or any other name gives null.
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

    /// <summary>
    /// Returns this resolver for three interface names, and null otherwise.
    /// </summary>
    public IInterfaceQueryable queryInterface(string name) {
        if(name == "" || name == "" || name == "")
        {
            return this;
        }
        return null;
    }
}
