/*
 * Renders one template placeholder backed by a calculation expression. The shared calculation
 * engine evaluates the parsed expression to a chart value. The built-in text converter then turns
 * that value into text, using the segment's own format or the default the context gives for this
 * expression.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class FormattedExpressionSegment : ITemplateSegment
  {
    private readonly IExpressionSyntax expression;
    private readonly string formatString;
    private readonly CalculationSyntaxEngine engine;

    public FormattedExpressionSegment(IExpressionSyntax expression, CalculationSyntaxEngine engine, string format = null)
    {
      this.expression = expression;
      this.formatString = format;
      this.engine = engine;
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
      ChartValue value = this.engine.evaluate(this.expression, context, plugins, registry);
      // Only a null format falls back to the context default, so an explicit format, even an empty
      // string, always wins.
      string valueFormat = this.formatString != null ? this.formatString : context._getDefaultFormat(this.expression);
      string formatType = context._getDefaultFormatType();
      IValueFormatter formatting = context._getStringFormatting();
      return TextInfoConverterBuilderRegistry._defaultBuildInTextInfoConverterBuilders()._textInfoConverter(plugins, registry)._convertDataValue(value, valueFormat, formatType, formatting);
    }
  }
}
