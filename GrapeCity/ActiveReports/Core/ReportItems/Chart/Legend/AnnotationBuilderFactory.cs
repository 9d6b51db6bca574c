/*
 * Hands out a new AnnotationBuilder for each view and option pair passed in.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AnnotationBuilderFactory
  {
    public static IAnnotationModelBuilder _getBuilder(IPointView2 view, AnnotationOption option)
    {
      return new AnnotationBuilder(view, option);
    }
  }
}
