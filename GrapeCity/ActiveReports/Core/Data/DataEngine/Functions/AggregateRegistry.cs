/*
 * Collects the distinct expressions a tablix member needs and gives back each one's position in
 * Fields, so later steps can refer to it by index.
 */
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using System.Collections.Generic;
    using GrapeCity.Enterprise.Data.DataEngine.Def;
    using GrapeCity.Enterprise.Data.Expressions;

    internal class AggregateRegistry
    {
        public TablixMember Member;

        public int Index = -1;
        public readonly List<ExpressionInfo> Fields = new List<ExpressionInfo>();

        /// <summary>
        /// An expression already present keeps its first index, with equality decided by IndexOf; a
        /// new one is appended.
        /// </summary>
        public int RequestAggregate(ExpressionInfo expr)
        {
            var idx = Fields.IndexOf(expr);
            if (idx >= 0)
            {
                return idx;
            }

            Fields.Add(expr);
            return Fields.Count - 1;
        }
    }
}
