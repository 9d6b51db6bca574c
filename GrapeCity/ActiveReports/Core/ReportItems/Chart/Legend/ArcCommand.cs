/*
 * Immutable arc path command that gives an arc by its centre, radii, rotation, start angle, sweep
 * angle and a direction flag. Its type value is always EllipticalArcTo, which the
 * EllipticalArcBase constructor sets. The base class holds rx, ry and rotation, and this class
 * adds the centre, the angles and the flag. clone passes all eight values back through the
 * constructor, and equalsWith compares the same eight.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ArcCommand : EllipticalArcBase, ICanvasArcPathCommand, IArcPathCommandBase, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        readonly double _cx;
        public double cx
        {
            get
            {
                return this._cx;
            }
        }
        readonly double _cy;
        public double cy
        {
            get
            {
                return this._cy;
            }
        }
        readonly double _startAngle;
        public double startAngle
        {
            get
            {
                return this._startAngle;
            }
        }
        readonly double _sweepAngle;
        public double sweepAngle
        {
            get
            {
                return this._sweepAngle;
            }
        }
        /// <summary>
        /// The direction flag is an int, not a bool, and is copied and compared as a raw number, so
        /// in equalsWith a value of 2 differs from a value of 1.
        /// </summary>
        readonly int _counterclockwise;
        public int counterclockwise
        {
            get
            {
                return this._counterclockwise;
            }
        }
        public ArcCommand(double rx, double ry, double rotation, double cx, double cy, double startAngle, double sweepAngle, int counterclockwise) : base(rx, ry, rotation)
        {
            this._cx = cx;
            this._cy = cy;
            this._startAngle = startAngle;
            this._sweepAngle = sweepAngle;
            this._counterclockwise = counterclockwise;
        }
        public override IPathCommand clone()
        {
            return new ArcCommand(this.rx, this.ry, this.rotation, this.cx, this.cy, this.startAngle, this.sweepAngle, this.counterclockwise);
        }
        /// <summary>
        /// The identity check runs before the field checks, so a command whose fields hold NaN
        /// still equals itself, even though NaN == NaN is false for doubles. An
        /// EllipticalArcCommand fails the class check even when its radii and rotation match,
        /// although it shares this base class and type value.
        /// </summary>
        public override bool equalsWith(IPathCommand other)
        {
            if (other == null)
            {
                return false;
            }
            if (this == other)
            {
                return true;
            }
            if (!(other is ArcCommand))
            {
                return false;
            }
            return this.rx == (other as ArcCommand).rx && this.ry == (other as ArcCommand).ry && this.cx == (other as ArcCommand).cx && this.cy == (other as ArcCommand).cy && this.rotation == (other as ArcCommand).rotation && this.startAngle == (other as ArcCommand).startAngle && this.sweepAngle == (other as ArcCommand).sweepAngle && this.counterclockwise == (other as ArcCommand).counterclockwise;
        }
    }
}
