/*
 * Base for legend overlays built on OverlayDefinitionBase. The constructor passes the plot and
 * option on, and turns a null display setting into OverlayDisplay.auto. It also creates a
 * SymbolLegendItem from the plot and the symbol view factory. Subclasses supply the legend items
 * builder.
 */
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Attributes;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class OverlayLegendBase<TOption> : OverlayDefinitionBase<TOption>, IOverlay2, IOverlayDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IPlotDefinitionProvider, ILegendDefinition where TOption :
  IAnnotation2
  {
    private ILegendSymbolProvider overlayLegendDefinition;

    public abstract ILegendItemModelBuilder _getLegendItemsBuilder();


    public OverlayLegendBase(IPlotDefinition plot, TOption option, ILegendSymbolViewFactory symbolViewFactory)
      :
      base(plot,
        option,
        EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.OverlayDisplay>(option.display,
          GrapeCity.DataVisualization.Options.OverlayDisplay.auto))
    {
      // Set only here; the private setter keeps it fixed for the object's life.
      _overlayLegendDefinition = new SymbolLegendItem(plot, symbolViewFactory);
    }


    public IAnnotation2 _getAnnotationOverlayOption()
    {
      // The TOption constraint guarantees this cast for a non-null option.
      return (IAnnotation2)option;
    }


    public ILegendSymbolProvider _overlayLegendDefinition
    {
      get
      {
        return overlayLegendDefinition;
      }

      private set
      {
        overlayLegendDefinition = value;
      }
    }
  }
}
