/*
 * Creates a bare axis option carrying only the given axis type, with no JSON element and an unset
 * nullable flag.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EmptyAxisFactory
    {
        public static IAxis2 _buildEmptyAxis( GrapeCity.DataVisualization.Options.AxisType axisType )
        {
            return new AxisOption( new System.Nullable<System.Text.Json.JsonElement>(), new System.Nullable<bool>() ) { type = axisType };
        }
    }
}
