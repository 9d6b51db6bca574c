/*
 * Holds a formula's expression text, set once in the constructor and read by derived expression
 * types through _expression.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ExpressionBase : IFormulaExpression
    {
        private string expression;

        public ExpressionBase(string expression)
        {
            this._expression = expression;
        }

        public string _expression
        {
            get
            {
                return this.expression;
            }
            private set
            {
                this.expression = value;
            }
        }
    }
}
