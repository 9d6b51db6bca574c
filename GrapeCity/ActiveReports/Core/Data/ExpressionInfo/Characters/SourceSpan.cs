/*
 * Immutable record of a source range: start and finish Locations, plus a file name and a line
 * number stored separately from those locations.
 */
namespace GrapeCity.ActiveReports.Core.Data.ExpressionInfo.Characters
{
    using GrapeCity.Enterprise.Data.Expressions.Parser;

    internal sealed class SourceSpan
    {
        public Location Start { get; }

        public Location Finish { get; }

        public string File { get; }

        public long Line { get; }

        public SourceSpan(Location start, Location finish, string file, long line)
        {
            Start = start;
            Finish = finish;
            File = file;
            Line = line;
        }
    }
}
