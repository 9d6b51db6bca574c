/*
 * Presents a chart marker definition through the IMarker interface used by rendering. Opacity,
 * shape, size and visibility are read straight from the definition on each access. The style is
 * built once, on first read, by the style evaluator factory with the supplied expression
 * evaluator, and then reused.
 */
using System;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;


using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Rendering.Components;
using IStyleEvaluatorFactory = GrapeCity.ActiveReports.Rendering.Components.IStyleEvaluatorFactory;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MarkerAdapter : IMarker
    {
        private readonly Definition.Marker _marker;
        private readonly IExpressionEvaluatorService _expressionEvaluator;
        private readonly IStyleEvaluatorFactory _styleEvaluatorFactory;
        /// <summary>
        /// Cached style evaluator; stays null until Style is first read.
        /// </summary>
        private IStyle _style;

        public MarkerAdapter(Definition.Marker marker, IExpressionEvaluatorService expressionEvaluator, IStyleEvaluatorFactory styleEvaluatorFactory)
        {
            if (marker == null)
                throw new ArgumentNullException("marker");

            if (expressionEvaluator == null)
                throw new ArgumentNullException("expressionEvaluator");

            if (styleEvaluatorFactory == null)
                throw new ArgumentNullException("styleEvaluatorFactory");

            _marker = marker;
            _expressionEvaluator = expressionEvaluator;
            _styleEvaluatorFactory = styleEvaluatorFactory;
        }

        public double Opacity => _marker.Opacity;

        public double BorderOpacity => _marker.BorderOpacity;

        public MarkerShape Shape => _marker.Shape;

        public int Size => _marker.Size;

        public bool Visible => _marker.Visible;

        /// <summary>
        /// Style expressions evaluate against the expression evaluator given at construction, so
        /// they resolve in that scope.
        /// </summary>
        public IStyle Style =>
            _style ?? (_style = _styleEvaluatorFactory.CreateStyleEvaluator(_marker.Style, _expressionEvaluator));
    }
}
