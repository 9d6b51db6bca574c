/*
 * Selects the junction layouter for a label shape by its runtime type; shapes other than
 * IJunctionHostAlt and BubbleCalloutShape get null.
 */
using GrapeCity.DataVisualization.Chart.Components.Models;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LabelLayouterFactory
  {
    public static JunctionLayouter _build(AnnotationOption option, IAttachmentAxis target)
    {
      if (target is IJunctionHostAlt)
        return new FarthestJunctionFinder(option, target as IJunctionHostAlt);
      if (target is BubbleCalloutShape)
        return new PointerJunctionFinder(option, target as BubbleCalloutShape);
      return (JunctionLayouter) null;
    }
  }
}
