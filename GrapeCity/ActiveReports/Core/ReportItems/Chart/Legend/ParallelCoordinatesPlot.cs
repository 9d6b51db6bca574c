/*
 * Defines a parallel-coordinates plot over a plot area of any type T0 and the legend style applier
 * it uses. It supplies an encodings definition that starts out empty. It also creates a
 * symbol-plot view, but only for one plot type and one kind of plot data.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelCoordinatesPlot<T0> : ParallelPlotBase<T0>, IParallelCoordinatesPlotDefinition
        where T0 : IPlotAreaDefinition
    {
        public ParallelCoordinatesPlot(T0 a, IDataSchema b, PlotConfig3 c, string d, ILegendSymbolViewFactory e)
            : base(a, b, c, d, e, new LegendStyleApplier())
        {
        }

        /// <summary>
        /// Each call builds a new encodings definition. The grouped, filterable and three
        /// aliased-field collections get fresh empty lists, and every other slot is null.
        /// </summary>
        protected override IEncodingsDefinition2 CreateEncodingsDefinition()
        {
            return new EncodingsDefinition(this, null, new System.Collections.Generic.List<IGroupedFieldDefinition>(), new System.Collections.Generic.List<IFilterableEncoding>(), null, null, null, null, null, new System.Collections.Generic.List<IAliasedFieldDefinition>(), new System.Collections.Generic.List<IAliasedFieldDefinition>(), new System.Collections.Generic.List<IAliasedFieldDefinition>(), null);
        }

        protected override IPlotView CreateViewCore(ICoordinateSystemHostView a, IPlotData b)
        {
            // The view is built only when the configured plot type matches the looked-up resource
            // string and the plot data is a ChartContext3. In every other case the method returns
            // null and no view is produced.
            if (_plotOption.type == ResourceStrings.LookupString("", 61047) && (b is ChartContext3) == true)
            {
                return new ParallelSymbolPlot<ICoordinateSystemHostView, ParallelCoordinatesPlot<T0>>(a, this, b as ChartContext3);
            }

            return null;
        }
    }
}
