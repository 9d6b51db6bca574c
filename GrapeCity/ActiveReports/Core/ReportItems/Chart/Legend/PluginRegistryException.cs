using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents exceptions in PluginRegistry class.
    /// </summary>
    internal class PluginRegistryException : ChartException
    {
        /// <summary>
        /// Creates a new exception.
        /// </summary>
        /// <param name="errorCode">Code of error.</param>
        /// <param name="addMessage">message added to the exception.</param>
        public PluginRegistryException(ErrorCode errorCode, params object[] addMessage)
            : base(ErrorMessages._errorMessage(ErrorCode.Required_Spec_Of_Plugin_Is_Not_Specified_Or_Errored), errorCode, addMessage)
        {

        }
    }
}
