/*
 * Turns an expression string into an evaluable formula. Field references are first rewritten into
 * _dataContext accesses, and the result is trimmed and matched against a stored pattern. Each
 * inner match is built recursively into a sub-formula keyed by its matched text. The sub-formulas
 * and the rewritten source go to CreateEvaluator, which subclasses may override, and
 * _defaultBuilder hands out one shared instance.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ExpressionBuilder : IFormulaBuilder
    {
        private static ExpressionBuilder instance;

        /// <summary>
        /// Synchronized so that concurrent first calls create only one shared instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static ExpressionBuilder _defaultBuilder()
        {
            if (ExpressionBuilder.instance == null)
                ExpressionBuilder.instance = new ExpressionBuilder();
            return ExpressionBuilder.instance;
        }

        protected virtual IEvaluableFormula CreateEvaluator(
          string expression,
          BucketDictionary<string, IEvaluableFormula> formulas)
        {
            return new ExpressionEvaluator(expression, formulas);
        }

        private string ReplaceFieldReferences(string expression)
        {
            string str = expression;
            List<string> replaced = new List<string>();
            JsRegExp fieldPattern = new JsRegExp(ResourceStrings.LookupString("", 57893), "g");
            MatchResult match;
            // The global pattern walks the original expression while replacements accumulate in
            // the copy str. Each distinct match is handled once, and the second pattern picks
            // which _dataContext form replaces it.
            while ((match = fieldPattern.Exec(expression)) != null)
            {
                string field = ArrayExtensions.Get<string>((List<string>)match, 0);
                if (replaced.Contains(field))
                    continue;
                replaced.Add(field);
                if (new JsRegExp(ResourceStrings.LookupString("", 58008), "").Test(field))
                    str = StringUtil.replace(str, field, "_dataContext.$" + StringUtil.substring(field, 1));
                else
                    str = StringUtil.replace(str, field, "_dataContext[\"" + field);
            }
            return str;
        }

        public IEvaluableFormula build(string expression)
        {
            if (expression == null)
                return null;
            string source = PathTemplates.TrimWhitespace(this.ReplaceFieldReferences(expression));
            MatchResult match = new JsRegExp(ResourceStrings.LookupString("", 58530), "").Exec(source);
            // A null expression, or a rewritten source the pattern does not match, yields null
            // instead of an evaluator.
            if (match == null)
                return null;
            BucketDictionary<string, IEvaluableFormula> formulas = new BucketDictionary<string, IEvaluableFormula>();
            string matched = ArrayExtensions.Get<string>((List<string>)match, 0);
            JsRegExp innerPattern = new JsRegExp(ResourceStrings.LookupString("", 60844), "g");
            MatchResult inner;
            while ((inner = innerPattern.Exec(matched)) != null)
            {
                string str = ArrayExtensions.Get<string>((List<string>)inner, 0);
                // The inner match loses its leading character and is cut at length − 1 before
                // being built recursively. Sub-formulas that come back null are not added to the
                // map.
                string input = StringUtil.substring(str, 1, (double)(str.Length - 1));
                IEvaluableFormula formula = this.build(input);
                if (formula != null)
                    formulas._set(str, formula);
            }
            return this.CreateEvaluator(source, formulas);
        }
    }
}
