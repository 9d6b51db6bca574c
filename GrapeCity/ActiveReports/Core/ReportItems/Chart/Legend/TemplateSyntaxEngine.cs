/*
 * Parses legend text templates into ordered segments and evaluates them to one string. Parsing
 * first tries the whole text as a single brace-delimited placeholder, then scans for placeholders
 * anywhere in it, and finally falls back to one literal segment. The content of each placeholder,
 * with any colon-led format split off, is turned into a segment by the built-in segment builder
 * registry. Evaluation runs every segment against the same context, plugins and registry and
 * concatenates the results with no separator.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TemplateSyntaxEngine : IExpressionEvaluator<ITemplateExpression, IEvaluationContext, string>, IExpressionParser<ITemplateExpression>
  {
    private static TemplateSyntaxEngine instance;
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static TemplateSyntaxEngine _defaultSyntaxEngine()
    {
      if (instance == null)
        instance = new TemplateSyntaxEngine();
      return instance;
    }

    public ITemplateExpression parse(string text)
    {
      if (text == null)
        return null;
      // Text that starts with { and ends with } is tried whole first; if the registry builds no
      // segment from it, parsing goes on to the general scan.
      ITemplateSegment single = ParseSingleSegment(text);
      if (single != null)
        return new TemplateExpression(text, new List<ITemplateSegment>() { single });
      List<ITemplateSegment> segments = ParseSegments(text);
      if (segments.Count > 0)
        return new TemplateExpression(text, segments);
      // Reached only for empty text, since any non-empty text leaves at least a trailing literal
      // in the scan; the result then holds one empty literal.
      LiteralSegment literal = new LiteralSegment(text);
      return new TemplateExpression(text, new List<ITemplateSegment>() { literal });
    }

    public string evaluate(ITemplateExpression expression, IEvaluationContext context, List<IPlugin> plugins, PluginRegistry registry)
    {
      // The state object carries the three arguments into the per-segment callback given to Map;
      // it is built before the null check, which returns null for a missing expression.
      TemplateSyntaxEngine.EvaluationContext state = new TemplateSyntaxEngine.EvaluationContext();
      state.context = context;
      state.data = plugins;
      state.scope = registry;
      if (expression == null)
        return null;
      return ArrayExtensions.Join<string>(ArrayExtensions.Map<string, ITemplateSegment>(expression.segments, new Func<ITemplateSegment, string>(state.EvaluateSegment)), "");
    }

    private ITemplateSegment ParseSingleSegment(string text)
    {
      JsRegExp placeholder = new JsRegExp("^\\{([^\n]*?)(\\?[^\n]*)?\\}$", "");
      MatchResult match = placeholder.Exec(text);
      if (match == null)
        return null;
      string content = ArrayExtensions.Get<string>(match, 1);
      string format = null;
      // When the content matches this pattern, the format is taken from the match starting at an
      // offset from the embedded table, and the content is cut down before being trimmed.
      JsRegExp formatPattern = new JsRegExp("^\\s*:(.*)$", "");
      MatchResult formatMatch = formatPattern.Exec(content);
      if (formatMatch != null)
      {
        format = StringUtil.substring(ArrayExtensions.Get<string>(formatMatch, 0), EmbeddedArrays.GetDouble(24));
        content = StringUtil.substring(content, 0, formatMatch.index + 1);
      }
      content = PathTemplates.TrimWhitespace(content);
      return TemplateSegmentBuilderRegistry._defaultBuildInTemplateSegmentBuilders()._templateSegment(content, format, null, null);
    }

    private List<ITemplateSegment> ParseSegments(string text)
    {
      // The g flag makes each Exec call resume from lastIndex, so the loop walks the placeholders
      // left to right and stops when Exec returns null.
      JsRegExp placeholders = new JsRegExp("\\{([^\n]*?)(\\?[^\n]*)?\\}", "g");
      List<ITemplateSegment> segments = new List<ITemplateSegment>();
      // Certain braces are rewritten into doubled form before scanning; UnescapeBraces later
      // restores single braces in placeholder contents and in the trailing literal.
      string escaped = this.EscapeNestedBraces(text);
      double start = 0;
      double length = (double) escaped.Length;
      for (MatchResult match = placeholders.Exec(escaped); match != null; match = placeholders.Exec(escaped))
      {
        // Text from the end of the previous placeholder up to this one becomes a literal. For
        // example, "Sales: {value} units" yields literal "Sales: ", then a segment for "value",
        // then literal " units" after the loop, since start ends at 14 and length is 20.
        if (match.index != 0)
        {
          double index = (double) match.index;
          ArrayExtensions.Append(segments, new ITemplateSegment[] { new LiteralSegment(StringUtil.substring(escaped, start, index)) });
        }
        start = (double) placeholders.lastIndex;
        string matched = ArrayExtensions.Get<string>(match, 0);
        // Only the outer braces of the whole match are dropped, so a ?-part caught by the second
        // group stays in the content.
        string content = this.UnescapeBraces(StringUtil.substring(matched, 1, (double) (matched.Length - 1)));
        string format = null;
        JsRegExp formatPattern = new JsRegExp("^\\s*:(.*)$", "");
        MatchResult formatMatch = formatPattern.Exec(content);
        if (formatMatch != null)
        {
          format = StringUtil.substring(ArrayExtensions.Get<string>(formatMatch, 0), EmbeddedArrays.GetDouble(24));
          content = StringUtil.substring(content, 0, formatMatch.index + 1);
        }
        string trimmed = PathTemplates.TrimWhitespace(content);
        ArrayExtensions.Append(segments, new ITemplateSegment[] { TemplateSegmentBuilderRegistry._defaultBuildInTemplateSegmentBuilders()._templateSegment(trimmed, format, null, null) });
      }
      // Anything after the last placeholder, or the whole text when there is no placeholder,
      // becomes a final literal; when the text ends exactly at a placeholder nothing is added.
      if (start != length)
        ArrayExtensions.Append(segments, new ITemplateSegment[] { new LiteralSegment(this.UnescapeBraces(StringUtil.substring(escaped, start))) });
      return segments;
    }

    private string EscapeNestedBraces(string text)
    {
      // Rewrites the "{dsname:{" opening, and any } that is followed by a { with no other }
      // between them, into doubled-brace forms.
      JsRegExp openPattern = new JsRegExp("\\{dsname:\\{", "g");
      string replaced = StringUtil.replace(text, openPattern, "\\{\\{");
      JsRegExp closePattern = new JsRegExp("([^\\{])\\}([^\\}]*)\\{", "g");
      return StringUtil.replace(replaced, closePattern, "$1}}$2{{");
    }

    private string UnescapeBraces(string text)
    {
      // Collapses each {{ to { and each }} to }, left to right without overlap.
      JsRegExp openPattern = new JsRegExp("\\{\\{", "g");
      string replaced = StringUtil.replace(text, openPattern, "{");
      JsRegExp closePattern = new JsRegExp("\\}\\}", "g");
      return StringUtil.replace(replaced, closePattern, "}");
    }

    private sealed class EvaluationContext
    {
      public IEvaluationContext context;
      public List<IPlugin> data;
      public PluginRegistry scope;

      /// <summary>
      /// Adapts the stored arguments to the one-argument function Map expects.
      /// </summary>
      internal string EvaluateSegment(ITemplateSegment segment)
      {
        return segment.evaluate(this.context, this.data, this.scope);
      }
    }
  }
}
