/*
 * Adds a parallel option to a plot configuration and answers interface queries for itself.
 * queryInterface returns this object when the requested name matches a string looked up from
 * resources, and otherwise defers to the base implementation.
 */
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ParallelOptions : PlotConfig4, ParallelPlotConfigOption, PlotConfig2, IChartOption
    {
        private IParallelOption iob;
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_ParallelOption" })]
        public IParallelOption parallel
        {
            get
            {
                return iob;
            }
            set
            {
                if (iob != value)
                {
                    iob = value;
                }
            }
        }
        public ParallelOptions(JsonElement? a = null, bool? b = null) : base(null, b)
        {
            iob = null;
            if (a.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ParallelOptions>(this, a, b);
            }
        }
        public override IInterfaceQueryable queryInterface(string a)
        {
            // The test is negated: flag is false on a match, and that is the branch that returns
            // this.
            bool flag = a != ResourceStrings.LookupString("", 59783);
            if (!flag)
            {
                return this;
            }
            return base.queryInterface(a);
        }
    }
}
