/*
 * Holds shared point comparers: one for single IPoint2 values, and one for lists of points that
 * compares elements with it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PointComparers : ObjectEqualityComparer<IPoint2>
    {
        #region 静态字段

        public static readonly PointComparers _pointEqualityComparer = new PointComparers();

        /// <summary>
        /// Static initializers run in textual order, so this field must stay below
        /// _pointEqualityComparer or it would receive null.
        /// </summary>
        public static readonly ListEqualityComparer<IPoint2> _pointArrayEqualityComparer = new
        ListEqualityComparer<IPoint2>(_pointEqualityComparer);
        #endregion
    }
}
