/*
 * Decides whether two points are equal: two nulls match, a single null does not, two points that
 * both report _center() match whatever their coordinates, and otherwise x and y are compared
 * exactly.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CoordinateEqualityComparer : IEquatable<IPoint>
    {
        public static readonly CoordinateEqualityComparer _coordinateValueEqualityComparer = new CoordinateEqualityComparer();

        public bool _equalsWith(IPoint a, IPoint b)
        {
            // note. 比较两个都为null的情况
            if (a == null && b == null)
            {
                return true;
            }

            // note. 比较其中一个为null的情况
            if (a == null || b == null)
            {
                return false;
            }

            if (!a._center() || !b._center())
            {
                return a.x == b.x && a.y == b.y;
            }

            return true;
        }
    }
}
