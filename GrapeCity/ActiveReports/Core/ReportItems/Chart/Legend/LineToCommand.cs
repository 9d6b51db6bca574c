/*
 * Immutable straight-segment path command of type Line that stores only its end point. clone makes
 * a new instance from x and y. equalsWith treats two instances as equal when both coordinates
 * match exactly.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LineToCommand : ILinePathCommand, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        readonly PathCommandType _type;
        public PathCommandType type
        {
            get
            {
                return this._type;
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
        public LineToCommand(double x, double y)
        {
            this._type = PathCommandType.Line;
            this._x = x;
            this._y = y;
        }
        public IPathCommand clone()
        {
            return new LineToCommand(this.x, this.y);
        }
        /// <summary>
        /// Reference identity is tested before the coordinates, so an instance equals itself even
        /// when x or y is NaN, but two separate instances that hold NaN never compare equal.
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
            if (!(other is LineToCommand))
            {
                return false;
            }
            return this.x == (other as LineToCommand).x && this.y == (other as LineToCommand).y;
        }
    }
}
