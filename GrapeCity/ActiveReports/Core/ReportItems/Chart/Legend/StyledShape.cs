namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Represents a line shape.
  /// </summary>
  internal abstract class StyledShape : ChartShape
  {
    /// <summary>
    /// Initializes a new instance of the <see cref="StyledShape"/> class.
    /// </summary>
    /// <param name="option">
    /// The translated line visual option.
    /// </param>
    public StyledShape(ITracker option)
    : base(option)
    {
    }

    private IStyle2 strokeStyle;
    protected IStyle2 GetStrokeStyle()
    {
      if (!(strokeStyle != null))
        strokeStyle = StyleBuilder._buildStrokeStyle(new double?(EmbeddedArrays.GetInt(1)), ResourceStrings.LookupString("", 61028), new double?(EmbeddedArrays.GetInt(1)), null, default(bool?));
      return strokeStyle;
    }
  }
}
