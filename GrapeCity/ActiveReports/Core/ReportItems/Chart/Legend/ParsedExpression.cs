/*
 * Holds the expression text that parsing produced, set once in the constructor and read through
 * syntaxExpression.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParsedExpression : IExpressionSyntax
    {
        private string expressionText;
        /// <summary>
        /// The text is stored exactly as given, including null.
        /// </summary>
        public ParsedExpression(string expression)
        {
            syntaxExpression = expression;
        }

        public string syntaxExpression
        {
            get
            {
                return expressionText;
            }

            private set
            {
                expressionText = value;
            }
        }
    }
}
