/*
 * Extends plot-position options with one parallel configuration, read from JSON by an element
 * converter keyed by name; the field is cleared in the constructor, so a missing JSON entry leaves
 * it null.
 */
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelConfigOptions : PlotPosition, ParallelPlotAreaOption, PlotAreaConfig, IChartOption
    {
        private IParallelConfig inz;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_ParallelConfigOption" })]
        public IParallelConfig parallel
        {
            get
            {
                return inz;
            }
            set
            {
                if (inz != value)
                {
                    inz = value;
                }
            }
        }
        public ParallelConfigOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            inz = null;
            // JSON is applied only after the base constructor ran with a null element, so the base
            // defaults are already in place when the element is read.
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ParallelConfigOptions>(this, a, b);
            }
        }
    }
}
