// note.  expression support.

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.RegularExpressions;

    internal class ExpressionNode : IExpression
    {
        private string mExpression;

        public ExpressionNode(string chartHierarchyExpression)
        {
            this._expression = chartHierarchyExpression;
        }

        public string _expression
        {
            get { return this.mExpression; }
            private set { this.mExpression = value; }
        }
    }

    /// <summary>
    /// Turns an expression's text into an AnchorPoint, or null when there is no expression, its
    /// text is null, or the text does not match the pattern.
    /// </summary>
    internal class AnchorPointBuilder
    {
        private readonly IExpression mExpression;

        public AnchorPointBuilder(IExpression expression)
        {
            this.mExpression = expression;
        }

        public IPoint _build()
        {
            if (this.mExpression != null)
            {
                string expression = this.mExpression._expression;
                if (expression != null)
                {
                    // The pattern takes two optionally $-prefixed letter runs separated by a
                    // comma, an optional third part of two signed decimals, and an optional
                    // trailing comma, so "Left,Top" and a lone "," match too.
                    Regex r1 = new Regex(
                        "^\\$?[a-z|A-Z]*\\s*,\\s*\\$?[a-z|A-Z]*(,\\s*(?<INNERBOUND>(?<INNERCX>[+|-]?\\d+(?<float>(\\.)\\d+)?)\\s*,\\s*(?<INNERCY>[+|-]?\\d+(?<float>(\\.)\\d+)?)))?,?$");

                    Match r2 = r1.Match(expression);
                    if (r2.Success)
                    {
                        // Group 1 is the optional numeric part, since named groups are numbered
                        // after unnamed ones; without it the result is a center point with NaN
                        // coordinates, while "Left, Top, 10, -2.5" yields x = 10 and y = -2.5.
                        if (!r2.Groups[1].Success)
                        {
                            return new AnchorPoint(true, double.NaN, double.NaN);
                        }

                        double x = NumberUtil.parseFloat(r2.Groups["INNERCX"].Value);
                        double y = NumberUtil.parseFloat(r2.Groups["INNERCY"].Value);

                        return new AnchorPoint(false, x, y);
                    }
                }
            }

            return null;
        }
    }

    internal class ExpressionBuilder2
    {
        /// <summary>
        /// Strips the ChartElementPosition. and DataValue. prefixes, then keeps the text only when
        /// it begins with '='; e.g. "=DataValue.Total" becomes a node holding "=Total", while
        /// "Total" and null give null.
        /// </summary>
        public IExpression _build(string a)
        {
            if (a == null)
            {
                return null;
            }

            var processedStringExpression =
                StringUtil.replace(a, new JsRegExp(@"(ChartElementPosition\.)|(DataValue\.)", ""), "");

            // The lazy .*? can match nothing, so this test only checks for a leading '='.
            JsRegExp b = new JsRegExp("^=.*?", "");

            if (b.Test(processedStringExpression))
            {
                return new ExpressionNode(processedStringExpression);
            }

            return null;
        }

        public static readonly ExpressionBuilder2 _defaultBuilder = new ExpressionBuilder2();
    }

    /// <summary>
    /// AnchorPoint.
    /// </summary>
    internal class AnchorPoint : IPoint, IInterfaceQueryable
    {
        #region Fields

        /// <summary>
        /// Y.
        /// </summary>
        private double mY;

        /// <summary>
        /// X.
        /// </summary>
        private double mX;

        /// <summary>
        /// Center.
        /// </summary>
        private readonly bool mCenter;
        #endregion
        #region Constructors

        /// <summary>
        /// A center point ignores its coordinates in _toString and _clone; the defaults leave both
        /// coordinates NaN.
        /// </summary>
        public AnchorPoint(bool a, double b = double.NaN, double c = double.NaN)
        {
            this.mCenter = a;
            this.mX = b;
            this.mY = c;
        }


        public bool _center()
        {
            return this.mCenter;
        }

        public string _toString()
        {
            if (this.mCenter)
            {
                // A center point prints as a lone comma, which AnchorPointBuilder parses back into
                // a center point.
                return ",";
            }

            return NumberExtensions.toString(this.mX) + "," + NumberExtensions.toString(this.mY);
        }

        public IPoint _clone()
        {
            // Cloning a center point drops any coordinates that were set through x or y.
            return this.mCenter ? new AnchorPoint(true, double.NaN, double.NaN) : new AnchorPoint(false, this.mX, this.mY);
        }

        public IInterfaceQueryable queryInterface(string name)
        {
            // Only the IPoint name is answered; every other name gives null.
            if (name == nameof(IPoint))
            {
                return this;
            }

            return null;
        }

        #endregion

        #region Properties

        public double x
        {
            get => this.mX;
            // NaN assignments are ignored, so once a coordinate holds a number it cannot be set
            // back to NaN through this setter.
            set
            {
                if (!NumberUtil.isNaN(value))
                {
                    this.mX = value;
                }
            }
        }
        public double y
        {
            get => this.mY;
            set
            {
                if (!NumberUtil.isNaN(value))
                {
                    this.mY = value;
                }
            }

        }

        #endregion
    }

    internal class ConditionNode : IConditionExpression, IChartItem3
    {
        #region Constructors

        public ConditionNode(string condition)
        {
            this._condition = condition;
        }

        #endregion

        #region Properties

        public string _condition { get; private set; }

        #endregion

    }
}
