/*
 * Legend that holds a list of ILegendItem definitions.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IOverlayLegendDefinitions : ILegend, IInterfaceQueryable
    {
        List<ILegendItem> _definitions { get; }
    }
}
