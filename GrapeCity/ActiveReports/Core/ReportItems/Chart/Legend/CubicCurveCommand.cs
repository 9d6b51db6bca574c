/*
 * Immutable cubic curve segment of type CurveTo that holds two control points and an end point but
 * no start point. All six coordinates are readonly and set once in the constructor. clone rebuilds
 * the segment from them, and equalsWith compares them one by one.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CubicCurveCommand : ICubicCurvePathCommand, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        readonly PathCommandType _type;
        public PathCommandType type
        {
            get
            {
                return this._type;
            }
        }
        readonly double _cpx1;
        public double cpx1
        {
            get
            {
                return this._cpx1;
            }
        }
        readonly double _cpy1;
        public double cpy1
        {
            get
            {
                return this._cpy1;
            }
        }
        readonly double _cpx2;
        public double cpx2
        {
            get
            {
                return this._cpx2;
            }
        }
        readonly double _cpy2;
        public double cpy2
        {
            get
            {
                return this._cpy2;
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
        /// Arguments come in the order cpx1, cpy1, cpx2, cpy2, x, y, and clone passes the
        /// properties back in that same order. Reordering the parameters without changing clone to
        /// match would swap control points and end points in every copy.
        /// </summary>
        public CubicCurveCommand(double cpx1, double cpy1, double cpx2, double cpy2, double x, double y)
        {
            this._type = PathCommandType.CurveTo;
            this._cpx1 = cpx1;
            this._cpy1 = cpy1;
            this._cpx2 = cpx2;
            this._cpy2 = cpy2;
            this._x = x;
            this._y = y;
        }
        public IPathCommand clone()
        {
            return new CubicCurveCommand(this.cpx1, this.cpy1, this.cpx2, this.cpy2, this.x, this.y);
        }
        /// <summary>
        /// A command of any other class returns false before any cast. Two curves match only when
        /// all six doubles are exactly equal under ==, so values that differ by rounding do not
        /// match; for example, 0.1 + 0.2 and 0.3 compare unequal.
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
            if (!(other is CubicCurveCommand))
            {
                return false;
            }
            return this.cpx1 == (other as CubicCurveCommand).cpx1 && this.cpy1 == (other as CubicCurveCommand).cpy1 && this.cpx2 == (other as CubicCurveCommand).cpx2 && this.cpy2 == (other as CubicCurveCommand).cpy2 && this.x == (other as CubicCurveCommand).x && this.y == (other as CubicCurveCommand).y;
        }
    }
}
