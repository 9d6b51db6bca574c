/*
 * Extension helpers that classify tablix members and groups and find where a field sits in a
 * content's field list.
 */
using System;
using System.Linq;
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class DefinitionExtensions
    {
        public static bool IsLeaf(this TablixMember member) =>
            member.Members == null || member.Members.Length == 0;

        /// <summary>
        /// A null group is not a detail group; a detail group is one with no group expressions.
        /// </summary>
        public static bool IsDetail(this Group grp) =>
            grp != null && grp.GroupExpressions.Length == 0;

        /// <summary>
        /// Returns -1 for null content. A field entry that is a function call with arguments
        /// matches when its first argument's expression equals the field's expression. Any other
        /// entry must equal the field itself.
        /// </summary>
        public static int IndexOfListField(this Content content, ExpressionInfo field) =>
            content == null
                ? -1
                : Array.FindIndex(
                    content.Fields,
                    a => a is FunctionExpressionInfo functionExpressionInfo
                        && functionExpressionInfo.Arguments.Any()
                        ? functionExpressionInfo.Arguments[0].Expression
                            .Equals(field.Expression)
                        : Equals(a, field)
                );
    }
}
