/*
 * A Sankey category encoding that names a source field and a target field. It hands null exclusion
 * and an optional filter to the bqo base.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
internal class SankeyFieldPairDefinition : bqo, ISankeyCategoryEncodingDefinition, IFilteredDefinition, EncodingDefinition
{
    private IDataFieldDefinition fromFieldDefinition;
    private IDataFieldDefinition toFieldDefinition;
    /// <summary>
    /// Neither field is checked for null here. SankeySeriesDefinitionBuilder constructs this class
    /// only after both fields have been built, and the last two base arguments are null in every
    /// case.
    /// </summary>
    public SankeyFieldPairDefinition(IDataFieldDefinition fromField, IDataFieldDefinition toField, bool excludeNulls, IFilterDefinition filter) : base(excludeNulls, filter, null, null)
    {
        _fromFieldDefinition = fromField;
        _toFieldDefinition = toField;
    }
    public IDataFieldDefinition _fromFieldDefinition
    {
        get
        {
            return fromFieldDefinition;
        }
        private set
        {
            fromFieldDefinition = value;
        }
    }
    public IDataFieldDefinition _toFieldDefinition
    {
        get
        {
            return toFieldDefinition;
        }
        private set
        {
            toFieldDefinition = value;
        }
    }
}
