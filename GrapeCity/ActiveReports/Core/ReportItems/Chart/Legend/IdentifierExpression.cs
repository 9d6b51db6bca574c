/*
 * Wraps expression text as a formula identifier; _identifier returns exactly the text given to the
 * constructor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class IdentifierExpression : ExpressionBase, IFormulaIdentifier, IFormulaExpression
    {
        public IdentifierExpression(string expression)
          : base(expression)
        {
        }

        public string _identifier
        {
            get
            {
                return this._expression;
            }
        }
    }
}
