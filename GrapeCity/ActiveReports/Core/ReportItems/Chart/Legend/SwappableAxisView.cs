/*
 * Lays out a vertical tick axis on the ChartAxis2 base, creating the same interval-hidden tick and
 * label items as the horizontal view. ApplyLayout flags those items by the definition's intervals,
 * then lets the base layout place them.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SwappableAxisView<T0> : ChartAxis2<T0> where T0 : ICoordinateSystemView
    {
        public SwappableAxisView(T0 coordinateSystemView, ILayoutContext definition) : base(coordinateSystemView, definition)
        {
        }
        protected override IRotateLineProvider CreateTickView(double value, AngledSegment segment, IStyle2 style)
        {
            return new IntervalHiddenLegendItem(this, value, segment, style);
        }
        protected override IAxisPart CreateTickLabelView(string text, double value, ChartValue chartValue, System.Collections.Generic.List<ChartValue> values)
        {
            return new IntervalHiddenValueLegendItem(this, text, value, chartValue, values, LabelWrapping._wordWrapSeparators());
        }
        protected override ITreeLevelNode CreateTickLabel(string text, double value, System.Collections.Generic.List<ChartValue> values)
        {
            return new IntervalHiddenCategoryLegendItem(this, text, (ChartValue)value, values, null);
        }
        /// <summary>
        /// The definition must be an ITickAxisDefinition. Labels, minor ticks and major ticks are
        /// flagged by their own intervals before base.ApplyLayout runs, so the base layout works
        /// with the final visibility.
        /// </summary>
        protected override void ApplyLayout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            ITickAxisDefinition definition = _getDefinition() as ITickAxisDefinition;
            AxisHidingHelper._hideAxisLabels(_majorTickLabelViews(), definition._labelInterval);
            AxisHidingHelper._hideAxisTicks(GetMinorTickViews(), definition._minorTickInterval);
            AxisHidingHelper._hideAxisTicks(GetMajorTickViews(), definition._majorTickInterval);
            base.ApplyLayout(renderer, bounds, context);
        }
    }
}
