/*
 * Builds a compile context that maps each data set field name to its index, matching names without
 * regard to case.
 */
using GrapeCity.Enterprise.Data.DataEngine.Definitions;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval;
using GrapeCity.Enterprise.Data.Expressions.Tools;
using System;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    internal static class CompileContextFactory
    {
        public static CompileContext MakeCompileContext(DataSet dataSet)
        {
            // A missing data set or field list gives a null context instead of an empty one.
            if (dataSet == null || dataSet.FieldNames == null)
                return null;
            // Names that differ only in case, such as "Id" and "ID", make ToDictionary throw.
            return new CompileContext()
            {
                FieldNameIndex = dataSet.FieldNames.AsIndexed().ToDictionary(a => a.Item, a => a.Index, StringComparer.InvariantCultureIgnoreCase)
            };
        }
    }
}
