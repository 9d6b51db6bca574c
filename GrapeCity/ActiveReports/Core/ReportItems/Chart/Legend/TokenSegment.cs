/*
 * Renders a placeholder that names a special token. TokenSyntaxEngine looks the token up through
 * the context, and the built-in text converter formats the returned value with the segment's own
 * format or the context's default for this syntax.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TokenSegment : ITemplateSegment
  {
    private readonly ITokenSyntax syntax;
    private readonly string formatString;
    private readonly TokenSyntaxEngine engine;

    public TokenSegment(ITokenSyntax syntax, TokenSyntaxEngine engine, string format = null)
    {
      this.syntax = syntax;
      this.engine = engine;
      this.formatString = format;
    }

    public IExpressionSyntax syntaxExpression
    {
      get
      {
        return this.syntax;
      }
    }

    public string format
    {
      get
      {
        return this.formatString;
      }
    }

    public string evaluate(IEvaluationContext context, List<IPlugin> plugins, PluginRegistry registry)
    {
      IStringifiable value = this.engine.evaluate(this.syntax, context, plugins, registry);
      // Only a null format falls back to the context default; unlike expression segments, the
      // value is converted with _convertValueInfo because it is a stringifiable value.
      string valueFormat = this.formatString != null ? this.formatString : context._getDefaultFormat(this.syntax);
      string formatType = context._getDefaultFormatType();
      IValueFormatter formatting = context._getStringFormatting();
      return TextInfoConverterBuilderRegistry._defaultBuildInTextInfoConverterBuilders()._textInfoConverter(plugins, registry)._convertValueInfo(value, valueFormat, formatType, formatting);
    }
  }
}
