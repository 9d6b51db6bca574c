/*
 * Adapts a chart data label definition to IDataLabel, evaluating its value and styles lazily
 * through the supplied expression evaluator and style evaluator factory; position and offset
 * settings pass straight through.
 */
using System;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Rendering.Components;
using IStyle = GrapeCity.ActiveReports.Extensibility.Rendering.Components.IStyle;
using Style = GrapeCity.ActiveReports.PageReportModel.Style;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class ChartDataLabel : IDataLabel
    {
        private readonly GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.DataLabel _config;
        private readonly IExpressionEvaluatorService _expressionEvaluator;
        private readonly IStyleEvaluatorFactory _styleEvaluatorFactory;
        private IStyle _connectingLineStyle;
        private IStyle _dataLabelStyle;
        private object _dataValue;

       public ChartDataLabel(Core.ReportItems.Chart.Definition.DataLabel dataLabel, IExpressionEvaluatorService expressionEvaluator, IStyleEvaluatorFactory styleEvaluatorFactory)
        {
            // All three dependencies are required; a null argument throws ArgumentNullException.
            _config = dataLabel ?? throw new ArgumentNullException(nameof(dataLabel));
            _expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException(nameof(expressionEvaluator));
            _styleEvaluatorFactory = styleEvaluatorFactory ?? throw new ArgumentNullException(nameof(styleEvaluatorFactory));
        }

        /// <summary>
        /// Built on first access and cached: the definition's connecting line style is converted to
        /// a border and wrapped in a style evaluator.
        /// </summary>
        public IStyle ConnectingLine => this._connectingLineStyle
                   ?? (this._connectingLineStyle = this._styleEvaluatorFactory.CreateStyleEvaluator(new Style { Border = LineConverter.LineToBoder(_config.ConnectingLineStyle) }, this._expressionEvaluator));

        public LinePosition LinePosition => _config.LinePosition;

        public double Offset => _config.Offset;

        public TextPosition TextPosition => _config.TextPosition;

        /// <summary>
        /// Evaluated on first access; an empty expression yields null, and a null result is not
        /// cached, so evaluation repeats on later accesses until it returns non-null.
        /// </summary>
        public object Value => this._dataValue ?? (this._dataValue = !_config.Value.IsNullOrEmpty() ? (object)_expressionEvaluator.Evaluate(_config.Value) : null);

        public IStyle Style => this._dataLabelStyle
                   ?? (this._dataLabelStyle = this._styleEvaluatorFactory.CreateStyleEvaluator(_config.Style, this._expressionEvaluator));
    }
}
