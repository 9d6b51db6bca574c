/*
 * Holds the inputs of a text fit: the maximum width, the overflow mode and the measured multi-line
 * metrics. All three are set once by the constructor and can't change afterwards, because every
 * setter is private.
 */
using GCMatrix = GrapeCity.DataVisualization.Basic.Matrix;
using GCRegion = GrapeCity.DataVisualization.Chart.Region;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Common;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Basic;
using GrapeCity.DataVisualization.Infrastructure;
using GrapeCity.DataVisualization.Resource;
using GrapeCity.DataVisualization.Infrastructure.Compatibility;
using GrapeCity.DataVisualization.Infrastructure.Compatibility.UnitConversion;
using GrapeCity.DataVisualization.Chart.Gauges;
using GrapeCity.DataVisualization.Basic.Collections;
using EngineShape = GrapeCity.DataVisualization.Chart.Shape;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextFitParams
    {
        double _maxWidth;
        GrapeCity.DataVisualization.Options.TextOverflow _overflow;
        IMultiLineMetrics _metrics;

        /// <summary>
        /// The size argument becomes MaxWidth and measureResult becomes Metrics; neither value is
        /// checked.
        /// </summary>
        public TextFitParams(
        double size,
        GrapeCity.DataVisualization.Options.TextOverflow overflow,
        IMultiLineMetrics measureResult
        )
        { MaxWidth = size; Overflow = overflow; Metrics = measureResult; }
        /// <summary>
        /// The width limit, stored exactly as given, with no range or sign check.
        /// </summary>
        public double MaxWidth
        {
            get
            {
                return _maxWidth;
            }
            private set
            {
                _maxWidth = value;
            }
        }
        public GrapeCity.DataVisualization.Options.TextOverflow Overflow
        {
            get
            {
                return _overflow;
            }
            private set
            {
                _overflow = value;
            }
        }
        public IMultiLineMetrics Metrics
        {
            get
            {
                return _metrics;
            }
            private set
            {
                _metrics = value;
            }
        }
    }
}
