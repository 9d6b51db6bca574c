namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// The base item implementation in similar list.
  /// </summary>
  internal class PointLink : IPointLinkedView, IEqualityChecker<IPointLinkedView>
  {
    /// <summary>
    /// The first adjacent item.
    /// </summary>
    private IPointView previous;

    /// <summary>
    /// The last adjacent item.
    /// </summary>
    private IPointView next;

    /// <summary>
    /// Gets the first adjacent item of current item.
    /// </summary>
    public IPointView Previous
    {
      get
      {
        return previous;
      }
      private set
      {
        previous = value;
      }
    }

    /// <summary>
    /// Gets the last adjacent item of current item.
    /// </summary>
    public IPointView Next
    {
      get
      {
        return next;
      }
      private set
      {
        next = value;
      }
    }

    /// <summary>
    /// Initializes a new instance of the <see cref="PointLink" />.
    /// </summary>
    /// <param name="a">The first adjacent item.</param>
    /// <param name="b">The last adjacent item.</param>
    public PointLink(IPointView a, IPointView b)
    {
      Previous = a;
      Next = b;
    }

    /// <summary>
    /// Compares with another item and determines whether they are similar.
    /// </summary>
    /// <param name="a">The item compare with.</param>
    /// <returns>
    /// <code>true</code> when they are similar.
    /// </returns>
    public bool equalsWith(IPointLinkedView a)
    {
      if (a == null)
      {
        return false;
      }

      return Previous == a.Previous && Next == a.Next;
    }
  }
}
