/*
 * Presents one chart axis definition to the layout code, copying plain flags and sizes straight
 * from the definition and running expression-based values through the expression evaluator.
 * Styles, the label format and the tick sizes are evaluated on first read and kept in fields.
 * Title, Min, Max, the units and Origin are evaluated again on every read. Numeric bounds go
 * through EvalAsDouble, which turns numbers, dates and numeric strings into doubles. When a report
 * item is supplied, the title can be replaced by a localized value looked up by the chart name and
 * the axis position.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class AxisComponent : ILabelLayoutAxis, IAxis
    {
        readonly Axis axis;
        readonly GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator;
        readonly GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory styleEvaluatorFactory;
        /// <summary>
        /// Each style field stays null until its property is first read; after that the same
        /// evaluator object is returned.
        /// </summary>
        IStyle labelStyle;
        IStyle lineStyle;
        IStyle majorGridStyle;
        IStyle majorTickStyle;
        IStyle minorGridStyle;
        IStyle minorTickStyle;
        IStyle titleStyle;
        readonly GrapeCity.ActiveReports.PageReportModel.ReportItem reportItem;

        public AxisComponent(GrapeCity.ActiveReports.PageReportModel.ReportItem reportItem,
                           Axis axis,
                           GrapeCity.ActiveReports.Core.Rendering.IExpressionEvaluatorService expressionEvaluator,
                           GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory styleEvaluatorFactory)
        {
            // reportItem may be null, in which case Title uses the axis title expression without
            // localization.
            this.reportItem = reportItem;
            this.axis = axis ?? throw new ArgumentNullException("axis");
            this.expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
            this.styleEvaluatorFactory = styleEvaluatorFactory;
        }

        /// <summary>
        /// Dates are measured from this instant in milliseconds, so a value one day later than
        /// Epoch becomes 86400000.
        /// </summary>
        private static readonly DateTime Epoch = new DateTime(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc);

        public bool AxisLine => axis.AxisLine;

        string format;

        /// <summary>
        /// A null evaluation result leaves the field null, so the expression is evaluated again on
        /// the next read.
        /// </summary>
        public string Format => format ?? (format = expressionEvaluator.Evaluate(axis.Format)?.ToString());

        public int LabelAngle => axis.LabelAngle;

        public int LabelRowCount => axis.LabelRowCount;

        public IStyle LabelStyle => labelStyle ?? (labelStyle = styleEvaluatorFactory.CreateStyleEvaluator(axis.LabelStyle, expressionEvaluator));

        public bool Labels => axis.Labels;

        public IStyle LineStyle => lineStyle ?? (lineStyle = styleEvaluatorFactory.CreateStyleEvaluator(axis.LineStyle, expressionEvaluator));

        public double LogBase => axis.LogBase;

        public bool MajorGrid => axis.MajorGrid;

        public IStyle MajorGridStyle => majorGridStyle ?? (majorGridStyle = styleEvaluatorFactory.CreateStyleEvaluator(axis.MajorGridStyle, expressionEvaluator));
        GrapeCity.ActiveReports.PageReportModel.Length majorTickSize;

        /// <summary>
        /// An undefined Length marks "not yet evaluated"; "4pt" is passed to EvaluateLength as the
        /// fallback, and the first defined result is kept.
        /// </summary>
        public GrapeCity.ActiveReports.PageReportModel.Length MajorTickSize => majorTickSize.IsUndefined ? majorTickSize = (GrapeCity.ActiveReports.PageReportModel.Length)GrapeCity.ActiveReports.Core.Rendering.Expressions.EvalServiceExtension.EvaluateLength(expressionEvaluator, axis.MajorTickSize, "4pt") : majorTickSize;

        public IStyle MajorTickStyle => majorTickStyle ?? (majorTickStyle = styleEvaluatorFactory.CreateStyleEvaluator(axis.MajorTickStyle, expressionEvaluator));

        public TickMark MajorTicks => axis.MajorTicks;

        /// <summary>
        /// The boxed value is a double, or null when the expression is missing, empty or not
        /// numeric.
        /// </summary>
        public object MajorUnit => this.EvalAsDouble(axis.MajorUnit);

        public object Max => this.EvalAsDouble(axis.Max);

        public object Min => this.EvalAsDouble(axis.Min);

        public bool MinorGrid => axis.MinorGrid;

        public IStyle MinorGridStyle => minorGridStyle ?? (minorGridStyle = styleEvaluatorFactory.CreateStyleEvaluator(axis.MinorGridStyle, expressionEvaluator));

        GrapeCity.ActiveReports.PageReportModel.Length minorTickSize;
        /// <summary>
        /// Same caching as MajorTickSize, with "2pt" as the fallback.
        /// </summary>
        public GrapeCity.ActiveReports.PageReportModel.Length MinorTickSize => minorTickSize.IsUndefined ? minorTickSize = (GrapeCity.ActiveReports.PageReportModel.Length)GrapeCity.ActiveReports.Core.Rendering.Expressions.EvalServiceExtension.EvaluateLength(expressionEvaluator, axis.MinorTickSize, "2pt") : minorTickSize;

        public IStyle MinorTickStyle => minorTickStyle ?? (minorTickStyle = styleEvaluatorFactory.CreateStyleEvaluator(axis.MinorTickStyle, expressionEvaluator));

        public TickMark MinorTicks => axis.MinorTicks;

        public object MinorUnit => this.EvalAsDouble(axis.MinorUnit);

        public object Origin => this.EvalAsDouble(axis.Origin);

        public AxisOverlappingLabels OverlappingLabels => axis.OverlappingLabels;

        /// <summary>
        /// ToArray makes a new array on every read, so callers get a snapshot of the plot names.
        /// </summary>
        public IEnumerable<string> Plots => axis.Plots.ToArray();

        public AxisPosition Position => axis.Position;

        public bool Reversed => axis.Reversed;

        public ValueScaleType Scale => axis.Scale;

        public string Title
        {
            get
            {
                var report = reportItem == null ? null : GrapeCity.ActiveReports.PageReportModel.RomUtils.GetReportFromComponent(reportItem);
                // The index is this axis's position in the chart's PlotArea.Axes; with reportItem
                // named "Chart1" and this as the first axis, the key becomes "Chart1.Axis0.Title".
                int index = reportItem == null ? -1 : ((Definition.Chart)reportItem).PlotArea.Axes.IndexOf(axis);
                var titleExpr = reportItem == null ? axis.Title : GrapeCity.ActiveReports.PageReportModel.RomUtils.GetLocalizedValue(report, reportItem.Name + ".Axis" + index + ".Title", axis.Title, ExpressionInfo.FromString);
                return expressionEvaluator.Evaluate(titleExpr)?.ToString();
            }
        }

        public IStyle TitleStyle => titleStyle ?? (titleStyle = styleEvaluatorFactory.CreateStyleEvaluator(axis.TitleStyle, expressionEvaluator));

        public AxisType Type => axis.Type;

        public AxisDateMode DateMode => axis.DateMode;

        public double? Width => axis.Width;
        public double? MaxWidth => axis.MaxWidth;
        public double? Height => axis.Height;
        public double? MaxHeight => axis.MaxHeight;
        public LabelLayoutMode LabelLayout => axis.LabelLayout;

        /// <summary>
        /// Every call here passes no defVal, so an unparseable value yields null.
        /// </summary>
        double? EvalAsDouble(ExpressionInfo expr, double? defVal = null)
        {
            // A missing or empty expression means "no value", leaving the bound to automatic
            // scaling by the caller.
            if (expr == null || expr.IsEmptyString)
                return null;

            var result = this.expressionEvaluator.Evaluate(expr);

            // The declared result type is checked before the runtime value, so a numeric
            // expression is converted straight away with the invariant culture.
            if (expr.ResultType == ExpressionResultType.Float || expr.ResultType == ExpressionResultType.Integer)
            {
                return Convert.ToDouble(result, System.Globalization.CultureInfo.InvariantCulture);
            }
            else if (result is DateTime)
            {
                var date = (DateTime)result;
                // Dates become milliseconds since Epoch so they share one numeric scale with plain
                // numbers.
                return (date - Epoch).TotalMilliseconds;
            }

            var strResult = Convert.ToString(result, System.Globalization.CultureInfo.InvariantCulture);

            // A null result converts to an empty string and is treated as no value.
            if (string.IsNullOrEmpty(strResult))
                return null;

            double val;
            // Parsing uses the invariant culture and float syntax, so "1e3" gives 1000 and "1,5"
            // fails.
            if (!double.TryParse(strResult, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out val))
                return defVal;

            return val;
        }
    }
}
