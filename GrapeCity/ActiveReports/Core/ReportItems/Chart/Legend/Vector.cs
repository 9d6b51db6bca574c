/*
 * Immutable 2D vector implementing Vector2D. Every arithmetic method returns a new Vector and
 * leaves this one unchanged. _angle measures a directed 0 to 2π angle using Dot and _cross, and
 * _perpendicular uses the cross sign to pick an orientation.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class Vector : Vector2D
    {
        public double X { get; private set; }
        public double Y { get; private set; }

        public Vector(double x, double y)
        {
            X = x;
            Y = y;
        }

        public double _magnitude()
        {
            return Math.Sqrt(X * X + Y * Y);
        }

        public Vector2D Add(Vector2D vector)
        {
            return new Vector(X + vector.X, Y + vector.Y);
        }

        public Vector2D Subtract(Vector2D vector)
        {
            return new Vector(X - vector.X, Y - vector.Y);
        }

        public Vector2D _scalar(double scalingFactor)
        {
            return new Vector(X * scalingFactor, Y * scalingFactor);
        }

        public double Dot(Vector2D vector)
        {
            return X * vector.X + Y * vector.Y;
        }

        public double _cross(Vector2D vector)
        {
            return X * vector.Y - Y * vector.X;
        }

        /// <summary>
        /// magnitude或length换成都是magnitude
        /// </summary>
        /// <returns>新向量</returns>
        public Vector2D _normalize(double? magnitude = null)
        {
            if (magnitude == null)
                magnitude = 1D;
            // Scales to the requested length: (3,4) with magnitude 10 becomes (6,8).
            return _scalar(magnitude.Value / this._magnitude());
        }

        public Vector2D _reverse()
        {
            return new Vector(-X, -Y);
        }

        public Vector2D _perpendicular(bool? counterclockwise = null)
        {
            if (X != 0 && !double.IsNaN(X) || Y != 0 && !double.IsNaN(Y))
            {
                // Dot of (X,Y) with (-Y/X,1) is -Y+Y=0, so the candidate is perpendicular but not
                // unit length. X==0 needs (1,0) instead to avoid dividing by zero.
                Vector vector = X == 0 ? new Vector(1, 0) : new Vector(-Y / X, 1);
                double cross = _cross(vector);
                //when unspecified, direction/order is unimportant.
                //when specified, order matters. clockwise or counter-clockwise direction is different
                if (counterclockwise == null || counterclockwise.Value == false)
                {
                    // By default the result has a nonnegative cross with this vector: (1,0) yields
                    // (0,1), while counterclockwise=true yields (0,-1).
                    if (cross < 0)
                        return vector._reverse();
                }
                else
                {
                    if (cross > 0)
                        return vector._reverse();
                }
                return vector;
            }
            else
                return VectorFactory._buildZeroVector();
        }

        /// <param name="vector">当前向量和参数向量，计算的该参数向量和当前向量的夹角。</param>
        public double _angle(Vector2D vector)
        {
            double magnitude = _magnitude(), mm2 = vector._magnitude();
            if (magnitude == 0 || mm2 == 0)
                return 0;
            const double epsilion = 0.000001;
            double cos = Dot(vector) / magnitude / mm2;
            #region perf
            // Snapping cos near ±1 keeps rounding error from pushing Math.Acos outside its domain.
            if (Math.Abs(cos - 1) < epsilion)
                return 0D;
            if (Math.Abs(cos + 1) < epsilion)
                return Math.PI;

            double raidan = Math.Acos(cos);
            // (1,0) against (0,1) gives acos π/2 and cross 1, so the result is 3π/2; against
            // (0,-1) it stays π/2.
            if (_cross(vector) > 0) // 自顺时针方向，首向量至次向量的夹角。范围 0 ~ 360
                raidan = Math.PI * 2 - raidan;
            return raidan;
            #endregion
        }
    }
}
