/*
 * Holds a parsed token reference: the token name, an optional signed index from a bracket part,
 * and a path after the first dot. The values are set once, in the constructor. The index is null
 * when the text had no bracket part, and TokenSyntaxEngine.parse passes an empty path rather than
 * null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TokenExpression : ParsedExpression, ITokenSyntax, IExpressionSyntax
  {
    private string tokenName;
    private string tokenPath;
    private double? tokenIndex;

    public TokenExpression(string text, string token, string path, double? index)
      : base(text)
    {
      this.token = token;
      this.path = path;
      this.index = index;
    }

    public string token
    {
      get
      {
        return this.tokenName;
      }
      private set
      {
        this.tokenName = value;
      }
    }

    public string path
    {
      get
      {
        return this.tokenPath;
      }
      private set
      {
        this.tokenPath = value;
      }
    }

    public double? index
    {
      get
      {
        return this.tokenIndex;
      }
      private set
      {
        this.tokenIndex = value;
      }
    }
  }
}
