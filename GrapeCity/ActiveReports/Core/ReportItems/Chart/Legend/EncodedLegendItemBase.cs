/*
 * Common base for legend items built from an encoding. It stores the plot (kept as layout by
 * ChartElementBase), the legend type, the visual type and the encoding, and it answers title,
 * format and sort queries from the encoding. Legend options are looked up lazily through the
 * plot's pick policy for this legend type and then cached. Subclasses supply the data model and
 * extend the merge rules.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class EncodedLegendItemBase<TEncoding> : ChartElementBase<IPlotDefinition>, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider where TEncoding : ILabeledEncoding
  {
    private readonly LegendVisualType visualType;
    /// <summary>
    /// Filled on the first _getLegendOption call and never reset, so later changes to the plot's
    /// options are not picked up.
    /// </summary>
    private ILegendOptions legendOption;
    private TEncoding encodingDefinition;
    private LegendType legendType;
    public abstract ILegend _createDataModel();
    public EncodedLegendItemBase(IPlotDefinition plot, LegendType type, LegendVisualType visualType, TEncoding definition) : base(plot)
    {
      _legendType = type;
      this.visualType = visualType;
      _encodingDefinition = definition;
    }
    public TEncoding _encodingDefinition { get { return encodingDefinition; } private set { encodingDefinition = value; } }

    public LegendType _legendType { get { return legendType; } private set { legendType = value; } }

    public virtual LegendVisualType _getVisualType()
    {
      return visualType;
    }
    /// <summary>
    /// These accessors dereference the encoding, so they need a non-null encoding unless
    /// overridden, as NullLegendItem does.
    /// </summary>
    public virtual string _getTitle()
    {
      return _encodingDefinition._label;
    }
    public virtual string _getFormat()
    {
      return _encodingDefinition._format;
    }
    public virtual ISortOrder _getSortDefinition()
    {
      return _encodingDefinition._sortDefinition;
    }
    public virtual ILegendOptions _getLegendOption()
    {
      if (legendOption == null)
      {
        legendOption = layout._getLegendOptionPickPolicy()._findLegendOption(layout, _legendType);
        // When the policy finds nothing, empty LegendOptions are cached, so the lookup runs at
        // most once and callers always get a non-null value.
        if (legendOption == null)
          legendOption = new LegendOptions(default(JsonElement?), default(bool?));
      }
      return legendOption;
    }
    public virtual bool _canMergeWith(ILegendItem item)
    {
      // The identity check comes before all other checks, so an item always merges with itself
      // here.
      if ((object)this == (object)item)
        return true;
      // Both sides go through the virtual _getVisualType, so subclasses that adjust it, such as
      // NumberFieldLegendItem, are compared on the adjusted value.
      if (_getVisualType() != item._getVisualType())
        return false;
      if (!(item is ILegendDefinition2))
        return false;
      return true;
    }
    public IPlotDefinition _getPlotDefinition()
    {
      return layout;
    }
  }
}
