/*
 * Treemap plot definition that resolves its header policy once, when it is constructed. It does
 * this through the header registry, using the plot config's plugins and the plugin collection from
 * the base class. It creates `TreeMapPlotView` views on request and reports the "TreeMap" type on
 * a "cartesian" coordinate system.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TreeMapPlot<TPlot> : PlotDefinitionBase3<TPlot>, ITreeMapPlotLayout, IPlotElement, IGenericEncodingsHost<HierarchicalEncodingDefinition>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost where TPlot : IPlotAreaDefinition
  {
    private IHeaderPolicy headerPolicy;

    public TreeMapPlot(TPlot plot, IDataSchema schema, PlotConfig3 configOption) : base(plot, schema, configOption, null)
    {
      // The policy is resolved here once and then cached, so later plugin changes do not affect
      // this plot. The registry's fallback means the field is never null.
      this.headerPolicy = TreeMapHeaderRegistry._default()._treeMapHeaderLayoutPolicy(this._plotConfigOption.plugins, this._pluginCollection);
    }

    protected override IPlotView CreateViewCore(
      ICoordinateSystemHostView plotContextData,
      IPlotData context)
    {
      // View contexts other than `PlotContext3` produce no view (null).
      if (!(context is PlotContext3 plotContext))
        return (IPlotView) null;
      return (IPlotView) new TreeMapPlotView<ICoordinateSystemHostView, TreeMapPlot<TPlot>>(plotContextData, this, plotContext);
    }

    public override string _getType() => "TreeMap";

    public override string _getCoordinateSystemType() => "cartesian";

    public IHeaderPolicy _getHeaderPolicy() => this.headerPolicy;
  }
}
