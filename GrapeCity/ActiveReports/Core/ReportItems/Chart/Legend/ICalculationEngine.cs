/*
 * Evaluates an expression string, given a type string, to an untyped object.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface ICalculationEngine
    {
        object evaluate(string expression, string type);
    }
}
