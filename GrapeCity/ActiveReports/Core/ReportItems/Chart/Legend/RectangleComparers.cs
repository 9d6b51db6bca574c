/*
 * Exposes one shared equality comparer for rectangles, built on the general object comparer, so
 * callers can reuse it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class RectangleComparers : ObjectEqualityComparer<IRectangle>
    {
        #region 静态字段

        public static readonly RectangleComparers _rectangleEqualityComparer = new RectangleComparers();
        #endregion
    }
}
