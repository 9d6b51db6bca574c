/*
 * Immutable quadratic curve segment of type QuadTo with one control point (cpx, cpy) and an end
 * point (x, y). clone rebuilds it from these four values, and equalsWith compares them exactly.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class QuadraticCurveCommand : IQuadraticCurvePathCommand, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        readonly PathCommandType _type;
        public PathCommandType type
        {
            get
            {
                return this._type;
            }
        }
        readonly double _cpx;
        public double cpx
        {
            get
            {
                return this._cpx;
            }
        }
        readonly double _cpy;
        public double cpy
        {
            get
            {
                return this._cpy;
            }
        }
        readonly double _x;
        public double x
        {
            get
            {
                return this._x;
            }
        }
        readonly double _y;
        public double y
        {
            get
            {
                return this._y;
            }
        }
        /// <summary>
        /// The control point comes first, then the end point: QuadraticCurveCommand(1, 2, 3, 4)
        /// gives cpx 1, cpy 2, x 3 and y 4, and clone passes the values back in that order.
        /// </summary>
        public QuadraticCurveCommand(double cpx, double cpy, double x, double y)
        {
            this._type = PathCommandType.QuadTo;
            this._cpx = cpx;
            this._cpy = cpy;
            this._x = x;
            this._y = y;
        }
        public IPathCommand clone()
        {
            return new QuadraticCurveCommand(this.cpx, this.cpy, this.x, this.y);
        }
        /// <summary>
        /// A CubicCurveCommand never equals this command, even if its points coincide, because the
        /// class check runs first. Each double is compared with ==, so 0.0 and -0.0 count as equal.
        /// </summary>
        public bool equalsWith(IPathCommand other)
        {
            if (other == null)
            {
                return false;
            }
            if (this == other)
            {
                return true;
            }
            if (!(other is QuadraticCurveCommand))
            {
                return false;
            }
            return this.cpx == (other as QuadraticCurveCommand).cpx && this.cpy == (other as QuadraticCurveCommand).cpy && this.x == (other as QuadraticCurveCommand).x && this.y == (other as QuadraticCurveCommand).y;
        }
    }
}
