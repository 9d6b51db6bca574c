/*
 * Shape defined by a list of points; IDiamondSymbolSet and ITriangleSymbolSet expose this type.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPolygonShape : IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        // property
        List<IPoint2> points { get; }
    }
}
