/*
 * Immutable path command of type Move that holds one point. Its fields match those of
 * LineToCommand and differ only in the type value and in the class test in equalsWith, so a move
 * and a line to the same point never compare equal.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MoveToCommand : IMoveToPathCommand, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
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
        /// <summary>
        /// The type is fixed here and has no setter, so every instance reports Move; clone copies
        /// only x and y because the constructor sets the type again.
        /// </summary>
        public MoveToCommand(double x, double y)
        {
            this._type = PathCommandType.Move;
            this._x = x;
            this._y = y;
        }
        public IPathCommand clone()
        {
            return new MoveToCommand(this.x, this.y);
        }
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
            if (!(other is MoveToCommand))
            {
                return false;
            }
            return this.x == (other as MoveToCommand).x && this.y == (other as MoveToCommand).y;
        }
    }
}
