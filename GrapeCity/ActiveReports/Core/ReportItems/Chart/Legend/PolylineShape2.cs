namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// <see cref="ChartShape"/> for a path.
  /// </summary>
  internal class PolylineShape2 : StyledShape
  {
    private readonly IPoint2 startPoint;
    private readonly IPoint2 endPoint;
    private readonly ShapeBase3 shapePath;
    /// <summary>
    /// Initializes a new instance of the <see cref="PolylineShape2"/> class.
    /// </summary>
    /// <param name="option">
    /// The translated path visual option.
    /// </param>
    /// <param name="start">
    /// The start point of the path.
    /// </param>
    /// <param name="end">
    /// The end point of the path.
    /// </param>
    /// <param name="path">
    /// The path of the path.
    /// </param>
    public PolylineShape2(ITracker option, IPoint2 start, IPoint2 end, ShapeBase3 path)
    : base(option)
    {
      startPoint = start;
      endPoint = end;
      shapePath = path;
    }

    /// <summary>
    /// Draws a path.
    /// </summary>
    /// <param name="context">
    /// The graphics context.
    /// </param>
    public override void Draw(IChartRenderer context)
    {
      var start = startPoint;
      var end = endPoint;
      var pathOption = option;
      context.beginTransform();
      context.fill = ChartColor._none();
      StyleBuilder._applyStrokeStyle(context, GetStrokeStyle());
      ChartStyleConverter._applyLineStyleFromStyleOption(context, pathOption.style);
      context.drawLine(start.x, start.y, end.x, end.y, null, null);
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
      return GeometryHelper2._shapeContainsPoint(shapePath, point);
    }
  }
}
