/*
 * Base for queryable, comparable and cloneable shapes, naming the shape type by a string.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IShape : IInterfaceQueryable, IEqualityChecker<IShape>, ICloneable<IShape>
    {
        // property
        string ShapeTypeName { get; }
    }
}
