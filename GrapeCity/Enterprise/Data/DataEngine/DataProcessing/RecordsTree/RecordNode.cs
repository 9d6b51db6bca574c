/*
 * Pairs a record with an optional id and serves it as an evaluation context whose data is a
 * single-row record set and whose application context is null.
 */
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval;

namespace GrapeCity.Enterprise.Data.DataEngine.DataProcessing.RecordsTree
{
    public readonly struct RecordNode : IContext
    {
        public RecordNode(int? id, Record record)
        {
            Id = id;
            Record = record;
        }

        public int? Id { get; }

        public Record Record { get; }

        RecordSet IContext.Data => RecordSet.SingleRow(Record);

        IExpressionContext IContext.App => null;
    }
}
