/*
 * Supplies one shared builder that turns expression text into an IdentifierExpression. It does so
 * only for "_identifier" or for text longer than a set length that begins with "_dataContext:";
 * every other input, null included, gives null.
 */
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class IdentifierBuilder : IFormulaIdentifierBuilder
    {
        private static IdentifierBuilder instance;

        /// <summary>
        /// Synchronized, so concurrent first calls still create only one instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IdentifierBuilder _defaultBuilder()
        {
            if (IdentifierBuilder.instance == null)
                IdentifierBuilder.instance = new IdentifierBuilder();
            return IdentifierBuilder.instance;
        }

        public IFormulaIdentifier build(string expression)
        {
            if (expression == null)
                return null;
            if (!(expression == "_identifier") && (expression.Length <= EmbeddedArrays.GetInt(31) || StringUtil.substring(expression, 0, EmbeddedArrays.GetDouble(51)) != "_dataContext:"))
                return null;
            return new IdentifierExpression(expression);
        }
    }
}
