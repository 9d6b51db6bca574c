/*
 * Turns an axis-aligned rectangle into an unrotated RotatedRectangle centered at its midpoint,
 * through a shared default instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ShapeBuilder3
    {
        public static readonly ShapeBuilder3 _defaultShapeBuilder = new ShapeBuilder3();

        public RotatedRectangle _BuildRectangleShapeFromRect(IRectangle rect)
        {
            var x = rect.left + rect.width * .5;
            var y = rect.top + rect.height * .5;
            return new RotatedRectangle(x, y, rect.width, rect.height, 0);
        }
    }
}
