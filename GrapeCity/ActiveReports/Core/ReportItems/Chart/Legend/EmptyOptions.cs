/*
 * Adds no settings of its own. Unlike the other option classes here, it passes options straight to
 * the base constructor and leaves all parsing to OptionBase.
 */
using System.Text.Json;
using GrapeCity.ActiveReports.Core.Rdl;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class EmptyOptions: OptionBase
,ChartAxis2


,IChartOption
 {
        public EmptyOptions ( JsonElement? options = default(JsonElement?)
        ,bool? strictMode = default(bool?)
        ) : base
                    ( options
                    ,strictMode
                    ) {
        }
    }
}
