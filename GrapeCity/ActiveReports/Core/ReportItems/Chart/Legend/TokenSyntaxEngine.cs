/*
 * Parses token references of the form name[index].path and resolves them through a token value
 * provider. Parse fixes the three parts, and evaluate passes them unchanged to getTokenValue.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TokenSyntaxEngine : IExpressionEvaluator<ITokenSyntax, ITokenValueProvider, IStringifiable>, IExpressionParser<ITokenSyntax>
  {
    private static TokenSyntaxEngine instance;
    [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
    public static TokenSyntaxEngine _defaultSyntaxEngine()
    {
      if (instance == null)
        instance = new TokenSyntaxEngine();
      return instance;
    }

    public IStringifiable evaluate(ITokenSyntax syntax, ITokenValueProvider provider, List<IPlugin> plugins, PluginRegistry registry)
    {
      // Null syntax gives null; plugins and registry are not used.
      if (syntax == null)
        return null;
      ITokenSyntax token = syntax;
      return provider.getTokenValue(token.token, token.path, token.index);
    }

    public ITokenSyntax parse(string text)
    {
      if (text == null)
        return null;
      // Group 1 is the name, which holds no brackets or dots; group 2 is an optional signed
      // integer in brackets; group 3 is everything from the first dot after them. For
      // "value[-1].name" this gives token "value", an index parsed from "-1" and path "name". For
      // "value" the index is null and the path is empty.
      JsRegExp pattern = new JsRegExp("^([^\\[\\].]*)(?:\\[([+-]?\\d+)])?(\\..*)?$", "");
      MatchResult match = pattern.Exec(text);
      if (match == null)
        return null;
      string token = PathTemplates.TrimWhitespace(ArrayExtensions.Get<string>(match, 1));
      token = PathTemplates._normalize(token);
      double? index;
      if (ArrayExtensions.Get<string>(match, 2) == null)
        index = new double?();
      else
        index = new double?(NumberUtil.parseInt(ArrayExtensions.Get<string>(match, 2), EmbeddedArrays.GetInt(6)));
      string path = null;
      if (ArrayExtensions.Get<string>(match, 3) != null)
      {
        string rest = PathTemplates.TrimWhitespace(ArrayExtensions.Get<string>(match, 3));
        // After trimming, the leading dot is removed and the rest is trimmed again and normalized;
        // with no dot part the path stays null and is turned into an empty string below.
        if (rest != "")
        {
          rest = PathTemplates.TrimWhitespace(StringUtil.substring(rest, 1));
          path = PathTemplates._normalize(rest);
        }
      }
      if (path == null)
        path = "";
      return new TokenExpression(text, token, path, index);
    }
  }
}
