/*
 * Builds token segments for placeholder contents by parsing them with the shared
 * TokenSyntaxEngine. It works like TemplateSegmentBuilder but answers to a different interface
 * name.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TokenSegmentBuilder : ITemplateSegmentBuilder, IInterfaceQueryable
  {
    private readonly TokenSyntaxEngine engine = TokenSyntaxEngine._defaultSyntaxEngine();
    private static TokenSegmentBuilder instance;
    /// <summary>
    /// Synchronized lazy singleton, so concurrent first calls share one builder.
    /// </summary>
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static TokenSegmentBuilder _defaultTemplateSegmentBuilder()
    {
      if (instance == null)
        instance = new TokenSegmentBuilder();
      return instance;
    }

    public ITemplateSegment buildTemplateSegment(string text, string format = null)
    {
      // Null, empty or unparsable text gives null; for example, "a[x]" fails the token pattern
      // because the bracket must hold a signed integer.
      if (text == null)
        return null;
      if (text.Length <= 0)
        return null;
      ITokenSyntax syntax = engine.parse(text);
      if (syntax != null)
        return new TokenSegment(syntax, engine, format);
      return null;
    }

    public IInterfaceQueryable queryInterface(string name)
    {
      if (!(name == "SpecialValueTemplateSegment"))
        return null;
      return this;
    }
  }
}
