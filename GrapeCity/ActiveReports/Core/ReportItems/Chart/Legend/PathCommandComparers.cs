/*
 * Holds two shared comparers: one instance of this class for single path commands, and a list
 * comparer built around that same instance for sequences of commands.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathCommandComparers : ObjectEqualityComparer<IPathCommand>
    {
        public static readonly PathCommandComparers _pathCommandEqualityComparer;
        public static readonly ListEqualityComparer<IPathCommand> _pathCommandArrayEqualityComparer;
        public PathCommandComparers()
        {
        }
        /// <summary>
        /// The element comparer must exist before the list comparer is built from it, which is why
        /// it is assigned first.
        /// </summary>
        static PathCommandComparers()
        {
            PathCommandComparers._pathCommandEqualityComparer = new PathCommandComparers();
            PathCommandComparers._pathCommandArrayEqualityComparer = new ListEqualityComparer<IPathCommand>(PathCommandComparers._pathCommandEqualityComparer);
        }
    }
}
