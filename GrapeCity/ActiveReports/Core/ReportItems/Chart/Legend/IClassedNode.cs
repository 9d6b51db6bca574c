/*
 * Container visual node tagged with a read-only className string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IClassedNode : IContainerNode, IVisualNode
    {

        // property
        string className { get; }

    }
}
