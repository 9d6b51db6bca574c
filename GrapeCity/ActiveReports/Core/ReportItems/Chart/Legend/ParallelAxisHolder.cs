/*
 * Wraps a single parallel axis option so it can be supplied as a parallel configuration; the axis
 * starts null and is filled from JSON through an element converter registered under a named key.
 */
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelAxisHolder : OptionBase, IParallelConfig, IChartOption
    {
        private ParallelAxisOption iny;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_ParallelAxisOption" })]
        public ParallelAxisOption axis
        {
            get
            {
                return iny;
            }
            set
            {
                if (iny != value)
                {
                    iny = value;
                }
            }
        }
        public ParallelAxisHolder(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            iny = null;
            // Without JSON the holder stays empty and axis returns null.
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ParallelAxisHolder>(this, a, b);
            }
        }
    }
}
