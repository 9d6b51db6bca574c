/*
 * Supplies a list of points.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPointsProvider : IInterfaceQueryable
    {
        List<IPoint2> _getPoints();
    }
}
