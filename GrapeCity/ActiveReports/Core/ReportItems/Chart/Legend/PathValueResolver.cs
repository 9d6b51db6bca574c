/*
 * Resolves a value along a path split by PathTemplates.slicePathArray, one segment at a time. The
 * first segment, and the segment after a "FinalValue" segment whose owner is a point or plot
 * model, are looked up across the owner as an array; other segments use the base lookup. Missing
 * keys yield ValueHelper.Undefined and values come back unconverted.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.RegularExpressions;

    internal class PathValueResolver : PathAccessor<object>
    {
        #region Fields

        /// <summary>
        /// Decides how the next segment is resolved; it starts true and is recomputed after every
        /// segment.
        /// </summary>
        private bool mCareArray;

        #endregion

        #region Constructors
        public PathValueResolver(string dataBoundPath) : base(dataBoundPath)
        {
            this.mCareArray = true;
        }

        #endregion

        #region Methods

        protected override List<string> SplitPath(string nameString)
        {
            return nameString != null ? PathTemplates.slicePathArray(nameString) : new List<string>();
        }

        protected override object ConvertValue(object val)
        {
            return val;
        }

        protected override object _LookupMissedKeyValue(object b, string ownFiled)
        {
            return ValueHelper.Undefined;
        }

        protected override object ResolveSegment(object b, string ownFiled)
        {
            // The flag is read before it is updated, so each segment decides the lookup mode of
            // the one after it.
            object lookedup = !this.mCareArray ? base.ResolveSegment(b, ownFiled) : this._LookupValueSerially(ConvertHelper.asArray<object>(b), ownFiled);
            // A "FinalValue" segment keeps array mode only when its owner, not the looked-up
            // value, is a queryable point or plot model.
            if (ownFiled == "FinalValue")
            {
                // final value 那就直接认为，增加的层级就是最终结果了。

                this.mCareArray = b is IInterfaceQueryable && (ModelResolver._toPointModel((IInterfaceQueryable) b) != null || ModelResolver._toPlotModel((IInterfaceQueryable) b) != null);
            }
            else
            {
                this.mCareArray = false;
            }

            return lookedup;
        }

        private object _LookupValueSerially(List<object> views, string ownFiled)
        {
            double? index = this._ToNonNegativeIntValue(ownFiled);
            if (index == null)
            {
                // Null property values are left out, so the list can be shorter than views; e.g.
                // three views named "a", null, "c" give ["a", "c"].
                List<object> fieldValues = new List<object>();
                foreach (object view in views)
                {
                    object propertyValue = HashHelper._getPropertyValue(view, ownFiled);
                    if (propertyValue != null)
                    {
                        fieldValues.Add(propertyValue);
                    }
                }

                return fieldValues;
            }

            return ArrayExtensions.Get(views, index);
        }

        /// <summary>
        /// Returns a number only for a non-null segment that NumberUtil.ToNumber turns into a
        /// non-negative integer; "2" gives 2, while "-1", "1.5" and "name" give null and are used
        /// as property names.
        /// </summary>
        private double? _ToNonNegativeIntValue(string ownFiled)
        {
            if (ownFiled != null)
            {
                double n = NumberUtil.ToNumber(ownFiled);
                if (!NumberUtil.isNaN(n) && n >= 0)
                {
                    if (HashHelper._isInteger(n))
                    {
                        return n;
                    }
                }
            }

            return null;
        }

        #endregion
    }

    internal class ExcelExpression : IExpressionSyntax
    {
        private readonly string syntaxExpr;
        #region Constructors

        protected ExcelExpression(string syntaxExpr)
        {
            this.syntaxExpr = syntaxExpr;

        }

        #endregion
        #region Methods
        /// <summary>
        /// Returns an expression holding the text after the leading '=', e.g. "=SUM(A1)" holds
        /// "SUM(A1)"; null or text without '=' gives null.
        /// </summary>
        public static ExcelExpression _from(string a)
        {
            if (a == null)
            {
                return null;
            }

            if (_isExcelExpression(a))
            {
                return new ExcelExpression(a.Substring(1));
            }
            return null;
        }

        public static bool _isExcelExpression(string value)
        {
            // note. 由于Excel表达式以“=”做为开始
            // 的标志，因此通过此检测判断
            // 是否为Excel表达式。
            if (value == null)
            {
                return false;
            }

            string regExpStr = $"^=.*?";
            Regex regex = new Regex(regExpStr);
            return regex.IsMatch(value);
        }

        public string syntaxExpression => this.syntaxExpr;

        #endregion
    }
}
