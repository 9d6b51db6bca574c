/*
 * A Sankey series definition produced by SankeySeriesDefinitionBuilder. The base takes the plot,
 * five encodings typed ILegendDefinition2, and the text, tooltip, extend and filter encodings.
 * This class adds a category encoding and a list of value encodings. Both are set only in the
 * constructor through private setters and are read back through the public getters or the two _get
 * methods.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
internal class SankeySeriesDefinition : ChartEncodingsBase<ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2, ILegendDefinition2>, ISankeySeries, IEncodingCollection
{
    private ISankeyCategoryEncodingDefinition categoryEncodingDefinition;
    private System.Collections.Generic.List<IValueFieldEncoding> valueEncodingDefinitions;
    public SankeySeriesDefinition(IPlotDefinition plotDefinition, ISankeyCategoryEncodingDefinition categoryEncoding, System.Collections.Generic.List<IValueFieldEncoding> valueEncodings, ILegendDefinition2 colorEncoding, ILegendDefinition2 shapeEncoding, ILegendDefinition2 sizeEncoding, ILegendDefinition2 backgroundColorEncoding, ILegendDefinition2 lightnessEncoding, System.Collections.Generic.List<IAliasedFieldDefinition> textEncodings, System.Collections.Generic.List<IAliasedFieldDefinition> tooltipEncodings, System.Collections.Generic.List<IAliasedFieldDefinition> extendEncodings, IFilterDefinition filterEncoding) : base(plotDefinition, colorEncoding, shapeEncoding, sizeEncoding, backgroundColorEncoding, lightnessEncoding, textEncodings, tooltipEncodings, extendEncodings, filterEncoding)
    {
        _sankeyCategoryEncodingDefinition = categoryEncoding;
        _sankeyValueEncodingDefinitions = valueEncodings;
    }
    public ISankeyCategoryEncodingDefinition _sankeyCategoryEncodingDefinition
    {
        get
        {
            return categoryEncodingDefinition;
        }
        private set
        {
            categoryEncodingDefinition = value;
        }
    }
    public System.Collections.Generic.List<IValueFieldEncoding> _sankeyValueEncodingDefinitions
    {
        get
        {
            return valueEncodingDefinitions;
        }
        private set
        {
            valueEncodingDefinitions = value;
        }
    }
    public ISankeyCategoryEncodingDefinition _getCategoryEncodingDefinition()
    {
        return _sankeyCategoryEncodingDefinition;
    }
    /// <summary>
    /// Returns the value encoding at the position EmbeddedArrays.GetInt(0) gives when Count exceeds
    /// that position, and null otherwise, so callers must handle null. The list itself must not be
    /// null; the builder's AssignEncodingDefinitions always assigns a list.
    /// </summary>
    public IValueFieldEncoding _getValueEncodingDefinition()
    {
        if (_sankeyValueEncodingDefinitions.Count > EmbeddedArrays.GetInt(0))
        {
            return ArrayExtensions.Get<IValueFieldEncoding>(_sankeyValueEncodingDefinitions, EmbeddedArrays.GetInt(0));
        }
        return null;
    }
}
