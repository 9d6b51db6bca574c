/*
 * Chart exception whose message comes from ErrorMessages for a code read from EmbeddedArrays,
 * while carrying the caller's code and arguments.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ErrorMessageException : ChartException
    {
        public ErrorMessageException(GrapeCity.DataVisualization.Chart.ErrorCode code, params object[] args) : base(ErrorMessages._errorMessage((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(2)), code, args)
        {
        }
    }
}
