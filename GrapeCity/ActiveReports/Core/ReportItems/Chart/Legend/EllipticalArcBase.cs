/*
 * Abstract base for the two arc command kinds. It stores the ellipse radii and rotation and fixes
 * the command type to EllipticalArcTo for every subclass. Each subclass supplies its own clone and
 * equalsWith, and these include the base values alongside the subclass's fields.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class EllipticalArcBase : IArcPathCommandBase, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        readonly PathCommandType _type;
        public PathCommandType type
        {
            get
            {
                return this._type;
            }
        }
        readonly double _rx;
        public double rx
        {
            get
            {
                return this._rx;
            }
        }
        readonly double _ry;
        public double ry
        {
            get
            {
                return this._ry;
            }
        }
        readonly double _rotation;
        public double rotation
        {
            get
            {
                return this._rotation;
            }
        }
        /// <summary>
        /// The type is set here rather than in the subclasses, so ArcCommand and
        /// EllipticalArcCommand report the same type value and only their class tells them apart.
        /// </summary>
        public EllipticalArcBase(double rx, double ry, double rotation)
        {
            this._type = PathCommandType.EllipticalArcTo;
            this._rx = rx;
            this._ry = ry;
            this._rotation = rotation;
        }
        public abstract IPathCommand clone();
        public abstract bool equalsWith(IPathCommand other);
    }
}
