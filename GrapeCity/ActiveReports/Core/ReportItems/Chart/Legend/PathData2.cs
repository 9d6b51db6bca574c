using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a path that consists of complex SVG commands such as `MOVE_TO`, `LINE_TO`,
    /// and so on.
    /// </summary>
    /// <remarks>
    /// Underlying object is an array of `PathCommand` objects.
    /// </remarks>
    internal class PathData2 : IPath, IEqualityChecker<IPath>
    {
        /// <summary>
        /// The array of `PathCommand`s.
        /// </summary>
        protected List<IPathCommand> CommandList;


        public PathData2(List<IPathCommand> commands = null)
        {
            CommandList = commands == null ? new List<IPathCommand>() : commands;
        }

        /// <summary>
        /// Returns a string representation of the path command's expression.
        ///
        /// **Avoid using expression getter !!! Unstable feature!**
        /// Some path commands (especially canvasArcTo commands)
        /// are impossible to be converted "precisely" to string representations.
        /// </summary>
        [global::System.ObsoleteAttribute("The \"expression\" has been deprecated.")]
        public string expression
        {
            get
            {
                return PathCommandUtil._getPathExpression(this, true);
            }
        }

        /// <summary>
        /// Returns path's `PathCommand` array.
        /// </summary>
        public virtual List<IPathCommand> commands
        {
            get
            {
                return CommandList;
            }
        }

        /// <summary>
        /// Determines whether the path's expression is equal to the provided one.
        /// </summary>
        public virtual bool equalsWith(IPath other)
        {
            if (other == null)
            {
                return false;
            }
            if (this == other)
            {
                return true;
            }
            if (other is PathData2)
            {
                return PathCommandComparers._pathCommandArrayEqualityComparer._equalsWith(commands, ((PathData2)other).commands);
            }
            return false;
        }
    }
}
