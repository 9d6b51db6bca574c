/*
 * Turns an annotation option into an AnnotationModel for one point view. The model starts from the
 * view and the option's connecting line style, the angle and relative angle become its rotations,
 * and an offset that parses becomes its x and y offsets.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Rectangle;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class AnnotationBuilder : IAnnotationModelBuilder
  {
    private readonly IPointView2 pointView;
    private readonly AnnotationOption option;

    public AnnotationModel _build()
    {
      AnnotationModel model = new AnnotationModel(this.pointView, this.option.connectingLineStyle);
      model.rotate = this.option.angle;
      model.relativeRotate = this.option.relativeAngle;
      IPoint offset = ChartGeometryHelpers._parseCoordinateValue(this.option.offset);
      // An offset that does not parse leaves the model's own offsets as they are.
      if (offset != null)
      {
        model.xOffset = offset.x;
        model.yOffset = offset.y;
      }
      return model;
    }

    public AnnotationBuilder(IPointView2 view, AnnotationOption option)
    {
      this.pointView = view;
      this.option = option;
    }
  }
}
