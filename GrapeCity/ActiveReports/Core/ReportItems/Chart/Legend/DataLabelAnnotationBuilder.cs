/*
 * Turns the data label of a donut point into a callout annotation, but only when the plot's axes
 * are not swapped. Any other point, or one with no label text, yields null. The annotation carries
 * the option's rotation, angle and offset. Its content is a bubble or a rectangle, each with its
 * own junction layouter, and a one-entry registry holds a PieAnnotationAnchor that ties the
 * annotation to the slice.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

internal class DataLabelAnnotationBuilder<T0, T1, T2>(T0 a, T2 b) : 
  LabelBuilderBase<T0, T1, T2, ILabelView>(a, b)
  where T0 : IPlotView
  where T1 : ILabelTemplate
  where T2 : IDataLabelDefinition, IDataSource<T1>
{
  protected override ILabelView CreateLabel(IPointView2 point)
  {
    ITextContent textContent = point._dataLabel();
    if (textContent == null)
      return null;
    if (point is DonutPointView donutPoint && !point._getPlotDefinition()._plotConfigOption.swapAxes)
    {
      // The later reads of placement, position and the other callout members require the point's
      // text option to be an IDataLabelCallout.
      IDataLabelCallout dataLabelOption = donutPoint._getTextOption() as IDataLabelCallout;
      PointAnnotation annotation = CreateAnnotation(donutPoint, dataLabelOption);
      if (annotation != null)
      {
        IJunctionSource content = CreateContent(textContent, dataLabelOption);
        AttachmentAgent[] agents = new AttachmentAgent[EmbeddedArrays.GetInt(1)];
        agents[EmbeddedArrays.GetInt(0)] = new PieAnnotationAnchor(donutPoint, dataLabelOption.placement, dataLabelOption.position);
        IAttachmentAgentProvider registry = new AttachmentAgentRegistry(agents);
        if (content == null || registry == null)
          return null;
        annotation._setContent(content);
        annotation.BindAgent(registry);
      }
      return annotation;
    }
    return null;
  }

  private PointAnnotation CreateAnnotation(IPointView2 point, IDataLabelCallout option)
  {
    PointAnnotation annotation = new PointAnnotation(point, option.connectingLineStyle);
    annotation.relativeRotate = option.relativeAngle;
    annotation.rotate = option.angle;
    // When the offset cannot be parsed into a point, the annotation keeps its default x and y
    // offsets.
    IPoint offset = ChartGeometryHelpers._parseCoordinateValue(option.offset);
    if (offset != null)
    {
      annotation.xOffset = offset.x;
      annotation.yOffset = offset.y;
    }
    return annotation;
  }

  private IJunctionSource CreateContent(ITextContent textContent, IDataLabelCallout option)
  {
    DataLabelShapeType? shape = option.shape;
    DataLabelShapeType dataLabelShapeType = (DataLabelShapeType)EmbeddedArrays.GetInt(0);
    // The bubble branch is taken only when shape has a value equal to the table-selected type. A
    // null shape falls through to the rectangle.
    if (shape.GetValueOrDefault() == dataLabelShapeType & shape.HasValue)
    {
      BubbleCalloutShape bubble = new BubbleCalloutShape(textContent.Text);
      bubble.junctionLayouter = new BubbleJunctionLayouter(option, bubble);
      // Only the bubble receives the option's text style; the rectangle instead gets the text
      // together with the value from nqe.
      bubble.backgroundStyle = option.style;
      bubble.textStyle = option.textStyle;
      return bubble;
    }
    IJunctionHostAlt rectangle = new IJunctionHostAlt(textContent.Text, nqe(option));
    rectangle.junctionLayouter = new RectangleJunctionLayouter(option, rectangle);
    rectangle.backgroundStyle = option.style;
    return rectangle;
  }
}
