namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// <see cref="RectangleState"/> for a rectangle force aging.
  /// </summary>
  internal class RectangleState : TraverseState, IRectangleHitItem, IHitItem
  {
    private IRectangle rectangle;
    /// <summary>
    /// Initializes a new instance of the <see cref="RectangleState"/> class.
    /// </summary>
    /// <param name="rect">
    /// The <see cref="GrapeCity.DataVisualization.Chart.Rect"/>.
    /// </param>
    public RectangleState(IRectangle rect)
    {
      _rectangle = rect;
    }

    /// <summary>
    /// Gets or sets <see cref="GrapeCity.DataVisualization.Chart.Rect"/>.
    /// </summary>
    public IRectangle _rectangle { get { return rectangle; } set { rectangle = value; } }
  }
}
