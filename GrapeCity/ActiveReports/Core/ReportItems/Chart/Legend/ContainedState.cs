namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Represents a traverse context which has a field to decide if the drawn item is contained in the parent item.
  /// In this process, the additional datas no matter Returns that are included in the parent item or not are drawn.
  /// </summary>
  internal class ContainedState : TraverseState, ITrackerHitItem, IHitItem
  {
    private bool contained;

    /// <summary>
    /// Initializes a new instance of the <see cref="ContainedState"/> class.
    /// </summary>
    public ContainedState()
    {
      contained = EmbeddedArrays.GetInt(0) != 0;
    }

    /// <summary>
    /// Gets or sets whether the drawn item is contained in the parent item.
    /// </summary>
    public bool _contained { get { return contained; } set { contained = value; } }
  }
}
