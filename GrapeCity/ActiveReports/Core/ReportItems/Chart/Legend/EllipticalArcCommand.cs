/*
 * Immutable arc segment given by radii, rotation, two integer flags and an end point, in the form
 * of an SVG arc command (ISvgArcPathCommand). The radii and rotation are held in
 * EllipticalArcBase. clone passes all seven values back through the constructor in order, and
 * equalsWith compares the same seven.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class EllipticalArcCommand : EllipticalArcBase, ISvgArcPathCommand, IArcPathCommandBase, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        /// <summary>
        /// Both flags are stored as ints and compared as numbers, so a flag of 2 is kept as 2 and
        /// does not equal a flag of 1.
        /// </summary>
        readonly int _largeArcFlag;
        public int largeArcFlag
        {
            get
            {
                return this._largeArcFlag;
            }
        }
        readonly int _sweepFlag;
        public int sweepFlag
        {
            get
            {
                return this._sweepFlag;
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
        public EllipticalArcCommand(double rx, double ry, double rotation, int largeArcFlag, int sweepFlag, double x, double y) : base(rx, ry, rotation)
        {
            this._largeArcFlag = largeArcFlag;
            this._sweepFlag = sweepFlag;
            this._x = x;
            this._y = y;
        }
        public override IPathCommand clone()
        {
            return new EllipticalArcCommand(this.rx, this.ry, this.rotation, this.largeArcFlag, this.sweepFlag, this.x, this.y);
        }
        /// <summary>
        /// An ArcCommand fails the class check even when its radii and rotation match, because it
        /// describes its arc by a centre and angles, not by an end point and flags.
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
            if (!(other is EllipticalArcCommand))
            {
                return false;
            }
            return this.rx == (other as EllipticalArcCommand).rx && this.ry == (other as EllipticalArcCommand).ry && this.rotation == (other as EllipticalArcCommand).rotation && this.largeArcFlag == (other as EllipticalArcCommand).largeArcFlag && this.sweepFlag == (other as EllipticalArcCommand).sweepFlag && this.x == (other as EllipticalArcCommand).x && this.y == (other as EllipticalArcCommand).y;
        }
    }
}
