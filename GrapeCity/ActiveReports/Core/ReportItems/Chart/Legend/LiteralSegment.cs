/*
 * Holds the fixed text between placeholders, wrapped in a ParsedExpression only so it fits the
 * segment interface. Its format is always null.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LiteralSegment : ITemplateSegment
  {
    private readonly IExpressionSyntax expression;
    private readonly string formatString;

    public LiteralSegment(string text)
    {
      this.expression = new ParsedExpression(text);
      this.formatString = null;
    }

    public IExpressionSyntax syntaxExpression
    {
      get
      {
        return this.expression;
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
      // Context, plugins and registry are ignored, so the result depends only on the stored text
      // passed through PathTemplates._normalize.
      return PathTemplates._normalize(this.syntaxExpression.syntaxExpression);
    }
  }
}
