/*
 * Builds expression-backed segments for placeholder contents. The text is parsed by the shared
 * default calculation engine and wrapped in a FormattedExpressionSegment, which keeps that same
 * engine for later evaluation.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TemplateSegmentBuilder : ITemplateSegmentBuilder, IInterfaceQueryable
  {
    private readonly CalculationSyntaxEngine engine = CalculationSyntaxEngine._getDefaultSyntaxEngine();
    private static TemplateSegmentBuilder instance;
    /// <summary>
    /// Lazy singleton: the Synchronized attribute locks the method, so concurrent first calls
    /// create only one instance.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static TemplateSegmentBuilder _defaultTemplateSegmentBuilder()
    {
      if (instance == null)
        instance = new TemplateSegmentBuilder();
      return instance;
    }

    public ITemplateSegment buildTemplateSegment(string text, string format = null)
    {
      // Null text, empty text and text the engine cannot parse all give null rather than a
      // segment.
      if (text == null)
        return null;
      if (text.Length <= 0)
        return null;
      IExpressionSyntax expression = engine.parse(text);
      if (expression != null)
        return new FormattedExpressionSegment(expression, engine, format);
      return null;
    }

    public IInterfaceQueryable queryInterface(string name)
    {
      // Answers only to this exact name by returning itself; any other name gives null.
      if (!(name == "ExpressionSyntaxTemplateSegment"))
        return null;
      return this;
    }
  }
}
