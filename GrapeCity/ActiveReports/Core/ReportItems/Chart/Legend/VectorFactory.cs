/*
 * Builds Vector instances: unit axis vectors, the zero vector and the vector between two points.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class VectorFactory
    {
        public static Vector2D _buildVector(double x, double y)
        {
            return new Vector(x, y);
        }

        /// <summary>
        /// 软件系统中的零向量
        /// </summary>
        /// <returns>零向量</returns>
        public static Vector2D _buildZeroVector()
        {
            return new Vector(0, 0);
        }

        public static Vector2D _buildVerticalVector()
        {
            // Unit vector along negative y.
            return new Vector(0, -1);
        }

        public static Vector2D _buildHorizontalVector()
        {
            return new Vector(1, 0);
        }

        public static Vector2D _buildVectorByTwoPoints(double x1, double y1, double x2, double y2)
        {
            // Points from point 1 to point 2: (1,1) to (4,5) gives (3,4).
            return new Vector(x2, y2).Subtract(new Vector(x1, y1));
        }
    }
}
