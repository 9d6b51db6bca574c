/*
 * Wraps a Record so that fields can be looked up by name, turning each stored Variant into a Field
 * that holds a plain object value.
 */
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal sealed class RecordFields
	{
		private readonly Record record;

		public RecordFields(Record fields)
		{
			// A null record becomes Record.Empty, so the indexer still works when built from null.
			record = fields ?? Record.Empty;
		}

		public Field this[string name]
		{
			get
			{
				Variant variant;
				if (!record.TryGetValue(name, out variant))
				{
					// A missing name returns null instead of throwing.
					return null;
				}
				return new Field(name, variant.ToObject());
			}
		}
	}
}
