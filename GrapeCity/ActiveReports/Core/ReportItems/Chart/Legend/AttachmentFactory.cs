/*
 * Chooses the attachment agents that place an annotation on a point view, based on the view's
 * runtime type. It wraps them in a proxy together with a legend adapter built from the option.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Svg;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AttachmentFactory
  {
    public static IAttachmentAgentProvider _build(IPointView2 view, AnnotationOption option)
    {
      AttachmentAgentRegistry registry = null;
      // Checks run in order and the first matching type wins, so a view that matches several types
      // gets only the earliest set of agents.
      if (view is IChartPointView)
      {
        registry = new AttachmentAgentRegistry(new AttachmentAgent[2]
        {
          new AnnotationPointAttachment(view as IChartPointView),
          new AxisPlacementAttachment<IChartPointView>(view as IChartPointView)
        });
      }
      else if (view is DonutPointView)
      {
        // Both donut agents are registered, and their filters split on the swap-axes flag.
        registry = new AttachmentAgentRegistry(new AttachmentAgent[2]
        {
          new DonutPlacementAttachment(view as DonutPointView),
          new DonutPositionAttachment(view as DonutPointView)
        });
      }
      else if (view is AttachmentHost)
      {
        registry = new AttachmentAgentRegistry(new AttachmentAgent[1]
        {
          new AxisPlacementAttachment<IPointView>(view as IPointView)
        });
      }
      else if (view is DataPointView)
      {
        registry = new AttachmentAgentRegistry(new AttachmentAgent[1]
        {
          new RadialPositionAttachment(view as DataPointView)
        });
      }
      // A view of none of these types yields null rather than a proxy.
      if (registry != null)
        return new AttachmentAgentProxy(registry, new AnnotationLegendAdapter(option));
      return (IAttachmentAgentProvider) null;
    }
  }
}
