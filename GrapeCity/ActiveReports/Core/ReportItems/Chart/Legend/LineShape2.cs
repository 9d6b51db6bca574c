namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// <see cref="ChartShape"/> for a line.
  /// </summary>
  internal class LineShape2 : StyledShape
  {
    private readonly IPoint2 startPoint;
    private readonly IPoint2 endPoint;
    private readonly IRectangle boundingRectangle;
    /// <summary>
    /// Initializes a new instance of the <see cref="LineShape2"/> class.
    /// </summary>
    /// <param name="option">
    /// The translated line visual option.
    /// </param>
    /// <param name="start">
    /// The start point of the line.
    /// </param>
    /// <param name="end">
    /// The end point of the line.
    /// </param>
    /// <param name="boundingRect">
    /// The bounding rectangle of the line.
    /// </param>
    public LineShape2(ITracker option, IPoint2 start, IPoint2 end, IRectangle boundingRect)
    : base(option)
    {
      startPoint = start;
      endPoint = end;
      boundingRectangle = boundingRect;
    }

    /// <summary>
    /// Draws a line.
    /// </summary>
    /// <param name="context">
    /// The graphics context.
    /// </param>
    public override void Draw(IChartRenderer context)
    {
      var lineOption = option;
      context.beginTransform();
      StyleBuilder._applyStrokeStyle(context, GetStrokeStyle());
      ChartStyleConverter._applyLineStyleFromStyleOption(context, lineOption.style);
      context.drawLine(startPoint.x, startPoint.y, endPoint.x, endPoint.y, null, null);
      context.restoreTransform();
    }

    /// <summary>
    /// <c>true</c> if the point is inside of the shape; <c>false</c> otherwise.
    /// </summary>
    /// <param name="x">
    /// The x of the point to test.
    /// </param>
    /// <param name="y">
    /// The y of the point to test.
    /// </param>
    /// <returns>
    /// <c>true</c> if the point is inside of the shape; <c>false</c> otherwise.
    /// </returns>
    public override bool _contains(double x, double y)
    {
      var point = GeometryFactory.buildPoint(x, y);
      return boundingRectangle.contains(point);
    }
  }
}
