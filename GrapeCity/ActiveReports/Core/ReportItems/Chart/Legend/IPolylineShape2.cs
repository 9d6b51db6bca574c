/*
 * Shape defined by a list of points with an optional width and stroke width; the dash, plus and x
 * symbol sets expose this type.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IPolylineShape2 : IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        // property
        List<IPoint2> points { get; }
        System.Nullable<double> width { get; }
        System.Nullable<double> strokeWidth { get; }
    }
}
