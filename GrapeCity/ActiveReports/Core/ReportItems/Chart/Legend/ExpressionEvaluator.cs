/*
 * Evaluates an expression against a view. The text "_identifier" returns the view itself. For any
 * other text, each named sub-formula is evaluated, and its result replaces that formula's key in
 * the text as a _dataContext:["..."] reference. The rewritten text is then resolved to a value
 * through path accessors, which are cached by path for reuse.
 */
using GrapeCity.DataVisualization.Chart;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ExpressionEvaluator : ExpressionBase, IEvaluableFormula, IFormulaExpression
    {
        private readonly BucketDictionary<string, IEvaluableFormula> formulas;
        /// <summary>
        /// Cache of accessors keyed by path text, filled lazily by GetValueNode.
        /// </summary>
        private readonly BucketDictionary<string, IValueAccessor<object>> valueNodes;

        public ExpressionEvaluator(string expression, BucketDictionary<string, IEvaluableFormula> formulas)
          : base(expression)
        {
            this.formulas = formulas;
            this.valueNodes = new BucketDictionary<string, IValueAccessor<object>>();
        }

        /// <summary>
        /// Subclasses can override this to supply a different accessor for a path.
        /// </summary>
        protected virtual IValueAccessor<object> CreateValueNode(string path)
        {
            return new SlicedPathProvider(path);
        }

        /// <summary>
        /// Creates and stores an accessor on the first request for a path, then returns the stored
        /// one on later requests.
        /// </summary>
        protected IValueAccessor<object> GetValueNode(string path)
        {
            IValueAccessor<object> obj = this.valueNodes._get(path);
            if (obj != null)
                return obj;
            IValueAccessor<object> node = this.CreateValueNode(path);
            this.valueNodes._set(path, node);
            return node;
        }

        public object _evaluate(IView view)
        {
            if (view == null)
                return null;
            string str = this._expression;
            if (str == "_identifier")
                return view;
            // The keys are replaced one after another on the running text, so a later key can
            // match text left by an earlier replacement.
            foreach (string key in this.formulas._keys)
            {
                object obj = this.formulas._get(key)._evaluate(view);
                // A result whose type tag matches the first looked-up name goes through
                // ConvertHelper.toString, one that matches the second is used as a string, and any
                // other type throws ChartException2.
                string replacement = NumberUtil.TypeOf(obj) == ResourceStrings.LookupString("", 61878) ? ConvertHelper.toString(obj) : (NumberUtil.TypeOf(obj) == ResourceStrings.LookupString("", 58966) ? obj as string : throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(16), new object[1] { obj }));
                str = StringUtil.replace(str, key, "_dataContext:[\"" + replacement + "\"]");
            }
            // If the pattern matches and the first matched text, minus the fixed-length leading
            // part, resolves to null, the whole result is null without resolving the full path.
            MatchResult match = new JsRegExp(ResourceStrings.LookupString("", 58258), "").Exec(str);
            if (match != null && this.GetValueNode(StringUtil.substring(ArrayExtensions.Get<string>((List<string>)match, 0), EmbeddedArrays.GetDouble(51)))._getValue(view) == null)
                return null;
            // The same fixed-length leading part is dropped from the rewritten text, and the
            // remainder is resolved against the view.
            return this.GetValueNode(StringUtil.substring(str, EmbeddedArrays.GetDouble(51)))._getValue(view);
        }
    }
}
