/*
 * Rectangle shape given by its center, size and rotation angle; IBoxSymbolSet exposes one as Box.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IRotatedRectShape : IShape, IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        // property
        IPoint2 center { get; }
        ISize size { get; }
        double angle { get; }
    }
}
