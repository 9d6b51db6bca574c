/*
 * Defines a scale builder with no members of its own, plus one shared default instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OrdinalAxisScaleBuilder : IScaleBuilder
    {
        public OrdinalAxisScaleBuilder()
        {
        }
        public static readonly OrdinalAxisScaleBuilder defaultOrdinalAxisScaleBuilder = new OrdinalAxisScaleBuilder();
    }
}
