namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Wraps <see cref="GrapeCity.DataVisualization.Chart.Color"/>.
  /// </summary>
  internal class ColorValue : ValueBase, IColorValue, IStringifiable, IInterfaceQueryable, IStringifierProvider
  {
    private readonly IColor color;

    /// <summary>
    /// Initializes a new instance of the <see cref="ColorValue"/> class.
    /// </summary>
    /// <param name="value">
    /// The color value.
    /// </param>
    public ColorValue(IColor value)
    {
      color = value;
    }

    public override string _toString(string format = null, string culture = null)
    {
      return TemplateToken._toTemplateString(_stringify());
    }
    private string GetColorText(IColor colorValue)
    {
      if (!((colorValue as ChartColor) != null))
        return null;
      return (colorValue as ChartColor).color;
    }

    /// <summary>
    /// [Readonly] The color.
    /// </summary>
    public IColor value { get { return color; } }
    /// <summary>
    /// Return underlying key value pair.
    /// </summary>
    /// <remark>
    /// Some object will cause Document.queryInterface("IStringify") to stackoverflow.
    /// If that cause a ToString() to crash, use this method to "stringify".
    /// </remark>
    /// <returns>
    /// underlying key value pair (could be <c>null</c>).
    /// </returns>
    public IKeyValuePair _stringify()
    {
      string text = GetColorText(color);
      if (!(text != null))
        return null;
      return new TemplateToken(ResourceStrings.LookupString("", 63552), text);
    }
    public override IInterfaceQueryable queryInterface(string name)
    {
      if ((name == ResourceStrings.LookupString("", 63714)) || (name == ResourceStrings.LookupString("", 58349)))
        return this;
      return null;
    }
  }
}
