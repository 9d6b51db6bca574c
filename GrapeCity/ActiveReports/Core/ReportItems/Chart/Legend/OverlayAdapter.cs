/*
 * Wraps a chart overlay definition as the rendering IOverlay. Most properties pass the
 * definition's values through unchanged, Value and LegendLabel evaluate their expressions on every
 * read, and Style is created once by the style evaluator factory and cached. The overlay and the
 * expression evaluator must be non-null; the factory is stored as given.
 */
using System;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Core.Rendering.Expressions;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.Enterprise.Data.Expressions;

using IOverlay = GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent.IOverlay;
using GrapeCity.ActiveReports.Rendering.Components;
using IStyleEvaluatorFactory = GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayAdapter : IOverlay
    {
        private readonly Definition.Overlay _overlay;
        private readonly IStyleEvaluatorFactory _styleEvaluatorFactory;
        private readonly IExpressionEvaluatorService _expressionEvaluator;
        /// <summary>
        /// Cached style; created on the first Style read.
        /// </summary>
        private IStyle _style;


        public OverlayAdapter(Definition.Overlay overlay, IExpressionEvaluatorService expressionEvaluator, IStyleEvaluatorFactory styleEvaluatorFactory)
        {
            _overlay = overlay ?? throw new ArgumentNullException("overlay");
            _expressionEvaluator = expressionEvaluator ?? throw new ArgumentNullException("expressionEvaluator");
            _styleEvaluatorFactory = styleEvaluatorFactory;
        }

        public OverlayType Type
        {
            get { return _overlay.Type; }
        }

        public DisplayType Display
        {
            get { return _overlay.Display; }
        }

        public IStyle Style
        {
            get
            {
                return _style ?? (_style = _styleEvaluatorFactory
                           .CreateStyleEvaluator(_overlay.Style, _expressionEvaluator));
            }
        }

        public string Field => _overlay.Field;

        public DetailLevel DetailLevel => _overlay.DetailLevel;

        /// <summary>
        /// An empty or missing Value expression yields null without calling the evaluator.
        /// Otherwise the expression is evaluated anew on each read, since the result is not cached.
        /// </summary>
        public object Value => _overlay.Value.IsNullOrEmpty() ? null : _expressionEvaluator.Evaluate(_overlay.Value);

        /// <summary>
        /// Same rule as Value, but the result is requested as a string; an empty label expression
        /// gives null.
        /// </summary>
        public string LegendLabel =>
            _overlay.LegendLabel.IsNullOrEmpty() ? null : _expressionEvaluator.Evaluate<string>(_overlay.LegendLabel);

        public AxisType Axis => _overlay.Axis;

        /// <summary>
        /// Start, End, Order and the forecast periods are copied raw; the adapter does no range
        /// checking on them.
        /// </summary>
        public double Start => _overlay.Start;

        public double End => _overlay.End;

        public int Order => _overlay.Order;

        public int Period => _overlay.Period;

        public int ForwardForecastPeriod => _overlay.ForwardForecastPeriod;

        public int BackwardForecastPeriod => _overlay.BackwardForecastPeriod;

        public double? Intercept => _overlay.Intercept;

        public ReferenceLineAggregateType AggregateType => _overlay.AggregateType;
    }
}
