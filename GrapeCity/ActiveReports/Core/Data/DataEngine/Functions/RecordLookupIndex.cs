/*
 * Finds records in named data sets whose key, computed by a caller-supplied function, matches a
 * given Variant. LookupRecords scans the set afresh on each call and yields every match.
 * LookupRecord instead builds a key-to-record dictionary once per data set name and index id,
 * caches it in indexCache and answers later calls from it. Both compare keys with a shared
 * comparer that treats equal Int32, UInt32 and UInt64 values as the same key.
 */
using System;
using System.Collections.Generic;
using GrapeCity.Enterprise.Data.DataEngine;
using GrapeCity.Enterprise.Data.DataEngine.ExpressionEvaluation.Eval;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
	internal class RecordLookupIndex<T0> : ILookupStore<T0>
	{
		public RecordLookupIndex(Func<string, IEnumerable<Record>> getRecordSet)
		{
			this.recordSetProvider = getRecordSet;
		}

		public IEnumerable<Record> LookupRecords(string dataSetName, Func<Record, Variant> keyFn, Variant key)
		{
			// There is no caching here, so each call costs one full pass over the set.
			IEnumerable<Record> records = this.recordSetProvider(dataSetName);
			if (records == null)
			{
				yield break;
			}
			foreach (Record record in records)
			{
				Variant recordKey = keyFn(record);
				if (RecordLookupIndex<T0>.VComparer.Equals(recordKey, key))
				{
					yield return record;
				}
			}
		}

		public Record LookupRecord(string dataSetName, T0 indexId, Func<Record, Variant> keyFn, Variant key)
		{
			if (this.recordSetProvider == null)
			{
				return null;
			}
			// The cached index is found by indexId alone, so a later call that passes a different
			// keyFn under an id already cached still gets the old index.
			IDictionary<Variant, Record> index = this.GetIndex(dataSetName, indexId, keyFn);
			if (index != null)
			{
				Record result = null;
				if (index.TryGetValue(key, out result))
				{
					return result;
				}
			}
			return null;
		}

		private IDictionary<Variant, Record> GetIndex(string dataSetName, T0 indexId, Func<Record, Variant> keyFn)
		{
			if (!this.indexCache.ContainsKey(dataSetName))
			{
				this.indexCache.Add(dataSetName, new Dictionary<T0, IDictionary<Variant, Record>>());
			}
			Dictionary<T0, IDictionary<Variant, Record>> dictionary = this.indexCache[dataSetName];
			if (!dictionary.ContainsKey(indexId))
			{
				IEnumerable<Record> enumerable = this.recordSetProvider(dataSetName);
				// Nothing is cached for a null record set, so the provider is asked again on the
				// next call.
				if (enumerable == null)
				{
					return null;
				}
				Dictionary<Variant, Record> dictionary2 = new Dictionary<Variant, Record>(RecordLookupIndex<T0>.VComparer);
				foreach (Record record in enumerable)
				{
					Variant variant = keyFn(record);
					// Null keys are skipped and the first record with a given key wins, so later
					// duplicates are never returned by LookupRecord.
					if (!variant.IsNull && !dictionary2.ContainsKey(variant))
					{
						dictionary2.Add(variant, record);
					}
				}
				dictionary.Add(indexId, dictionary2);
			}
			return dictionary[indexId];
		}

		private readonly Func<string, IEnumerable<Record>> recordSetProvider;

		private Dictionary<string, Dictionary<T0, IDictionary<Variant, Record>>> indexCache = new Dictionary<string, Dictionary<T0, IDictionary<Variant, Record>>>();

		private static VariantKeyComparer VComparer = new VariantKeyComparer();

		private class VariantKeyComparer : IEqualityComparer<Variant>
		{
			public bool Equals(Variant x, Variant y)
			{
				if (x.Type == y.Type)
				{
					return x.Equals(y);
				}
				// Mixed types are tried in both argument orders because AreIntegersEqual handles
				// only one order of each type pair.
				if (this.AreIntegersEqual(x, y))
				{
					return true;
				}
				if (this.AreIntegersEqual(y, x))
				{
					return true;
				}
				return false;
			}

			private bool AreIntegersEqual(Variant a, Variant b)
			{
				if (a.Type == VariantType.Int32 && b.Type == VariantType.UInt32)
				{
					return (long)a == (long)b;
				}
				if (a.Type == VariantType.Int32 && b.Type == VariantType.UInt64)
				{
					// A negative Int32 is rejected before the unsigned cast, so -1 never equals
					// any UInt64.
					return (int)a >= 0 && (ulong)a == (ulong)b;
				}
				return a.Type == VariantType.UInt32 && b.Type == VariantType.UInt64 && (long)a >= 0L && (ulong)a == (ulong)b;
			}

			public int GetHashCode(Variant obj)
			{
				// The three integer types hash through the same int cast, so values that Equals
				// matches, such as Int32 5 and UInt32 5, get the same hash.
				if (obj.Type == VariantType.Int32 || obj.Type == VariantType.UInt32 || obj.Type == VariantType.UInt64)
				{
					return (int)obj;
				}
				if (obj.Type == VariantType.Float32 || obj.Type == VariantType.Float64)
				{
					return ((double)obj).GetHashCode();
				}
				if (obj.Type == VariantType.String)
				{
					return obj.GetHashCode();
				}
				return obj.GetHashCode();
			}
		}
	}
}
