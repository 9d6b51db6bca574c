namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Represents a traverse object.
  /// </summary>
  internal class HitTestState : TraverseState, IHitTestable2, IHitItem
  {
    private IHitTestResult hitTestResult;
    /// <summary>
    /// Gets or sets <see cref="GrapeCity.DataVisualization.Chart.HitTestReturn"/>.
    /// </summary>
    public IHitTestResult _hitTestResult { get { return hitTestResult; } set { hitTestResult = value; } }
    /// <summary>
    /// Initializes a new instance of the <see cref="HitTestState"/> class.
    /// </summary>
    public HitTestState()
    {
    }
  }
}
