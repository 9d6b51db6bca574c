/*
 * Carries no options of its own; unlike its siblings, the constructor hands the JSON element
 * straight to OptionBase instead of calling JsonHelper.ApplyStrictOptions.
 */
using System.Runtime.CompilerServices;
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DefaultOptions : OptionBase, IParallelOption, IChartOption
    {
        public DefaultOptions(JsonElement? a = null, bool? b = null) : base(a, b)
        {
        }
    }
}
