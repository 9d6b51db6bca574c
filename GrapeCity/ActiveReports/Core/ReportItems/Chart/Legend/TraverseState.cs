namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Represents base traverse context.
  /// </summary>
  internal class TraverseState : IHitItem
  {
    private bool cancel;
    /// <summary>
    /// Gets or set whether the traverse is canceled.
    /// </summary>
    public bool _cancel { get { return cancel; } set { cancel = value; } }

    private double index;
    /// <summary>
    /// Gets or sets index of the drawing item in the series.
    /// </summary>
    public double _index { get { return index; } set { index = value; } }
    /// <summary>
    /// Initializes a new instance of the <see cref="TraverseState"/> class.
    /// </summary>
    public TraverseState()
    {
    }
  }
}
