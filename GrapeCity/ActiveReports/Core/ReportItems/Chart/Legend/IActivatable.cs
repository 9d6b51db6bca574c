/*
 * Disposable resource that can report whether it is active, activate and deactivate.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IActivatable : IDisposableResource
    {
        //method
        bool _isActive();
        bool _activate();
        void _deactivate();
    }
}
