/*
 * Visual node that exposes a List of child visual nodes.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IContainerNode : IVisualNode
    {
        // property
        List<IVisualNode> children { get; }
    }
}
