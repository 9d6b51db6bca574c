/*
 * Path command that closes the current subpath; it stores nothing but its fixed ClosePath type, so
 * every instance can stand in for any other.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ClosePathCommand : global::ClosePathCommand, IPathCommand, ICloneable<IPathCommand>, IEqualityChecker<IPathCommand>
    {
        readonly PathCommandType _type;
        public PathCommandType type
        {
            get
            {
                return this._type;
            }
        }
        public ClosePathCommand()
        {
            this._type = PathCommandType.ClosePath;
        }
        public IPathCommand clone()
        {
            return new ClosePathCommand();
        }
        /// <summary>
        /// After the null check, any instance of this namespace's ClosePathCommand counts as equal,
        /// because there are no fields to compare; the identity test only returns the same answer
        /// sooner.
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
            return other is ClosePathCommand;
        }
    }
}
