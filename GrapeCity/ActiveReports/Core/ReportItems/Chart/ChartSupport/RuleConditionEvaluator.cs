/*
 * Evaluates a rule-condition string against the current data point. Clauses come from a
 * ConditionCache, and each clause's field value comes from a ValueResolver. The result is true
 * only when every clause contains its field's value.
 */
using System;
using System.Linq;
using V = GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Duplex;
using GrapeCity.DataVisualization.ViewModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class RuleConditionEvaluator : ICalculationEngine
    {
        #region ICalculationEngine
        /// <summary>
        /// Without a supplied cache, each evaluator gets a private cache of its own.
        /// </summary>
        public RuleConditionEvaluator(ModuleCalculationContext context) : this(context, new ConditionCache()) { }
        public RuleConditionEvaluator(ModuleCalculationContext context, ConditionCache cache)
        {
            _valueResolver = new ValueResolver(context);
            _conditionCache = cache;
        }

        public object evaluate(string type, string expression)
        {
            // The type argument is not used. Clauses are checked in order, and the loop stops at
            // the first one that fails.
            RuleCondition[] clauses = _conditionCache.Get(expression);
            bool pass = true;
            foreach (RuleCondition clause in clauses)
            {
                // A malformed clause throws only when the loop reaches it. One after a failing
                // clause is never checked.
                clause.ThrowIfMalformed();

                // A missing value becomes the text "null", so listing "null" among a clause's
                // values matches absent data.
                object value = _valueResolver.GetValue(clause.Name) ?? "null";

                if (!clause.Contains(value))
                {
                    pass = false;
                    break;
                }
            }
            return pass;
        }
        #endregion
        #region private
        private readonly ValueResolver _valueResolver;
        private readonly ConditionCache _conditionCache;
        #endregion
    }
}
