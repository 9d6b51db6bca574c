/*
 * Holds the running value of one aggregate function as a small struct with a Variant slot and an
 * int slot. It routes every operation to the Aggregator looked up from its Function. Methods pass
 * ref this so the aggregator can update those slots in place, and because Aggregate is a value
 * type, accumulating into a copy leaves the original unchanged.
 */
using GrapeCity.ActiveReports.Core.Data.DataEngine.Functions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;

namespace GrapeCity.Enterprise.Data.DataEngine.Aggregates
{                                                          
	public struct Aggregate
	{
		internal Variant VariantData;
		internal int IntData;
		public readonly AggregateFunction Function;
		public static Aggregate Create(AggregateFunction function, Variant[] state)
		{
			return Aggregator.Get(function).CreateAggregate(state);
		}

		public Variant GetValue()
		{
			return Aggregator.GetValue(ref this);
		}

		internal Aggregate(AggregateFunction f, Variant variantData, int intData)
		{
			VariantData = variantData;
			IntData = intData;
			Function = f;
		}

		Aggregator Aggregator => Aggregator.Get(Function);
		public static Aggregate Create(AggregateFunction function)
		{
			return Aggregator.Get(function).CreateAggregate();
		}

		/// <summary>
		/// True for the fourteen functions listed below; any other AggregateFunction value reaches
		/// the default branch and reports false.
		/// </summary>
		public bool IsSingleArgument
		{
			get  { 
				switch(Function)
				{
				case AggregateFunction.Sum:
				case AggregateFunction.Avg:
				case AggregateFunction.Max:
				case AggregateFunction.Min:
				case AggregateFunction.Count:
				case AggregateFunction.CountDistinct:
				case AggregateFunction.StDev:
				case AggregateFunction.StDevP:
				case AggregateFunction.Var:
				case AggregateFunction.VarP:
				case AggregateFunction.First:
				case AggregateFunction.Last:
				case AggregateFunction.Median:
				case AggregateFunction.Mode:
					return true;
				default:
					return false;
				}
			}
		}


		internal void Accumulate(Variant[] variants)
		{
			Aggregator.Accumulate(ref this, variants);
		}

		/// <summary>
		/// The cast throws InvalidCastException when the aggregator for this Function is not an
		/// AggregateAccumulator.
		/// </summary>
		public void Accumulate(Variant variants)
		{
			((AggregateAccumulator)Aggregator).Accumulate(ref this, variants);
		}

		public Aggregate Combine(ref Aggregate arg2)
		{
			return Aggregator.Combine(this, ref arg2);
		}

		public Variant[] State => Aggregator.GetState(ref this);
	}
}
