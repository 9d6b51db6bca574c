/*
 * A mutable holder that SankeySeriesDefinitionBuilder fills and then copies into a
 * SankeySeriesDefinition. It adds the Sankey category and value encodings to ChartSeriesBase2,
 * with public setters so the builder can assign them.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
internal class SankeySeriesSettings : ChartSeriesBase2, ISankeySeriesSettings, IEncodingSet
{
    private ISankeyCategoryEncodingDefinition categoryEncodingDefinition;
    private System.Collections.Generic.List<IValueFieldEncoding> valueEncodingDefinitions;
    public SankeySeriesSettings(IPlotDefinition plotDefinition) : base(plotDefinition)
    {
        // The value list starts empty rather than null, while the category stays null until
        // assigned. AssignEncodingDefinitions replaces this list with a new one.
        _valueEncodingDefinitions = new System.Collections.Generic.List<IValueFieldEncoding>();
    }
    public ISankeyCategoryEncodingDefinition _categoryEncodingDefinition
    {
        get
        {
            return categoryEncodingDefinition;
        }
        set
        {
            categoryEncodingDefinition = value;
        }
    }
    public System.Collections.Generic.List<IValueFieldEncoding> _valueEncodingDefinitions
    {
        get
        {
            return valueEncodingDefinitions;
        }
        set
        {
            valueEncodingDefinitions = value;
        }
    }
}
