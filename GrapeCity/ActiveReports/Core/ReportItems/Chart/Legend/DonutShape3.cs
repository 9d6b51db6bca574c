namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// <see cref="ChartShape"/> for a donut.
  /// </summary>
  internal class DonutShape3 : StyledShape
  {
    private readonly double centerX;
    private readonly double centerY; // y
    private readonly double donutRadius;
    private readonly double donutStartAngle;
    private readonly double donutSweepAngle;
    private readonly ShapeBase3 donutPath;
    /// <summary>
    /// Initializes a new instance of the <see cref="DonutShape3"/> class.
    /// </summary>
    /// <param name="option">
    /// The translated donut visual option.
    /// </param>
    /// <param name="x">
    /// The x to translate the donut.
    /// </param>
    /// <param name="y">
    /// The y to translate the donut.
    /// </param>
    /// <param name="radius">
    /// The radius of the donut.
    /// </param>
    /// <param name="startAngle">
    /// The start angle of the donut.
    /// </param>
    /// <param name="sweepAngle">
    /// The sweep angle of the donut.
    /// </param>
    /// <param name="path">
    /// The path of the donut.
    /// </param>
    public DonutShape3(ITracker option, double x, double y, double radius, double startAngle, double sweepAngle, ShapeBase3 path)
    : base(option)
    {
      centerX = x;
      centerY = y;
      donutRadius = radius;
      donutStartAngle = startAngle;
      donutSweepAngle = sweepAngle;
      donutPath = path;
    }

    /// <summary>
    /// Draws a donut.
    /// </summary>
    /// <param name="context">
    /// The graphics context.
    /// </param>
    public override void Draw(IChartRenderer context)
    {
      var donutOption = option;
      double radius = donutRadius;
      context.beginTransform();
      context.fill = ChartColor._none();
      StyleBuilder._applyStrokeStyle(context, GetStrokeStyle());
      ChartStyleConverter._applyLineStyleFromStyleOption(context, donutOption.style);
      context.drawDonut(centerX, centerY, radius, radius, donutStartAngle, donutSweepAngle, null, null);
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
      return GeometryHelper2._shapeContainsPoint(donutPath, point);
    }
  }
}
