/*
 * Resolves values for expression text by building a formula expression from the text, caching it
 * per text, and asking the wrapped identifier resolver for the value when the built expression is
 * an identifier. isIdentityExpression and getIdentityValue share the cache, so checking a text and
 * then reading it builds the expression only once.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ExpressionIdentityResolver : IIdentityResolver
    {
        private readonly BucketDictionary<string, IFormulaExpression> expressions;

        private IIdentifierResolver identifierResolver;

        public ExpressionIdentityResolver(IIdentifierResolver resolver)
        {
            identifierResolver = resolver;
            expressions = new BucketDictionary<string, IFormulaExpression>();
        }

        protected IFormulaExpression GetOrCreateExpression(string text)
        {
            // A null cache entry counts as missing, so text for which the builder returned null is
            // rebuilt on each call.
            IFormulaExpression expression = expressions._get(text);
            if (expression != null)
            {
                return expression;
            }

            expression = IdentifierBuilder._defaultBuilder().build(text);
            expressions._set(text, expression);
            return expression;
        }

        protected object GetExpressionValue(IFormulaExpression expression)
        {
            IFormulaIdentifier identifier = expression as IFormulaIdentifier;
            if (identifier != null)
            {
                // Only identifier expressions give a value; any other kind of expression resolves
                // to null.
                return identifierResolver.getIdentifierValue(identifier._identifier);
            }

            return null;
        }

        public bool isIdentityExpression(string text)
        {
            // True whenever the builder returns any expression, even one that is not an identifier
            // and whose value would be null.
            return GetOrCreateExpression(text) != null;
        }

        public object getIdentityValue(string text)
        {
            IFormulaExpression expression = GetOrCreateExpression(text);
            if (expression != null)
            {
                return GetExpressionValue(expression);
            }

            return null;
        }
    }
}
