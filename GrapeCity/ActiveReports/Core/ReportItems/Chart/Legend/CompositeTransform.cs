/*
 * Composes a list of chart elements into one function, applying them from the last element to the
 * first so the list reads like nested calls. The formula shown for the chain is not derived from
 * the elements; it is whatever setExpression stored.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class CompositeTransform : ChartElement {
        private readonly List<ChartElement> transforms;
        private FormulaTerm formula;
        public string TypeName()    { return ""; }
        public CompositeTransform(List<ChartElement> elements) {
            formula = null; transforms = ArrayExtensions.slice(elements); }
        public double? Evaluate(double? x)
        {
            // Null or NaN input, or an empty chain, yields null rather than passing x through
            // unchanged.
            if (x == null || NumberUtil.isNaN(x) || transforms.Count == 0) {
                return null;
            }

            double? result = x;
            for (int i = transforms.Count - 1; i >= 0; i -= 1)
            {
                result = transforms[i].Evaluate(result);
            }
            return result;

        }
        public void setExpression(FormulaTerm term) { formula = term; }
        public FormulaTerm expression() { return formula; }
    }
}
