/*
 * Implements the data engine's aggregate functions as shared stateless objects that read and write
 * the state held inside an Aggregates.Aggregate value. A caller picks an implementation with Get,
 * starts from CreateAggregate(), feeds rows through Accumulate, merges partial results with
 * Combine and reads the result with GetValue. Each implementation decides what the aggregate's
 * VariantData and IntData hold: a running value, a count, a flag, or a wrapped helper object such
 * as a set, list or dictionary. GetState flattens that state to a Variant array, and
 * CreateAggregate(Variant[]) rebuilds an aggregate from the same layout, so each pair must agree.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using Aggregates = GrapeCity.Enterprise.Data.DataEngine.Aggregates;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    /// <summary>
    /// Base of all aggregate implementations. Instances keep no per-aggregate data; everything
    /// lives in the Aggregate passed in, which is why one shared instance can serve any number of
    /// aggregates at once.
    /// </summary>
    internal abstract class Aggregator
    {
        /// <summary>
        /// Folds one row's arguments into the aggregate in place; the ref parameter lets changes to
        /// VariantData and IntData reach the caller's storage.
        /// </summary>
        public abstract void Accumulate(ref Aggregates.Aggregate aggregate, Variant[] data);
        /// <summary>
        /// Merges two partial aggregates of the same function and returns the merged one.
        /// Implementations differ in whether they build a new aggregate or return one of the
        /// inputs.
        /// </summary>
        public abstract Aggregates.Aggregate Combine(Aggregates.Aggregate aggregate1, ref Aggregates.Aggregate aggregate2);
        /// <summary>
        /// Turns the accumulated state into the final result. Some implementations also update the
        /// aggregate here, such as a cached sum or a sorted flag, which is why it is passed by ref.
        /// </summary>
        public abstract Variant GetValue(ref Aggregates.Aggregate aggregate);
        /// <summary>
        /// Rebuilds an aggregate from the flat array produced by GetState of the same
        /// implementation.
        /// </summary>
        internal abstract Aggregates.Aggregate CreateAggregate(Variant[] state);
        /// <summary>
        /// Creates the empty starting aggregate that Accumulate and Combine expect for this
        /// function.
        /// </summary>
        internal abstract Aggregates.Aggregate CreateAggregate();
        /// <summary>
        /// Flattens the aggregate's state into Variants; the array layout is specific to each
        /// implementation and must match its CreateAggregate(Variant[]).
        /// </summary>
        internal abstract Variant[] GetState(ref Aggregates.Aggregate aggregate);

        /// <summary>
        /// Maps a function to its implementation. Every case returns a shared static instance
        /// except Aggregate, which gets a new GenericAggregator per call.
        /// </summary>
        public static Aggregator Get(Aggregates.AggregateFunction function)
        {
            switch (function)
            {
                case Aggregates.AggregateFunction.Sum:
                    return SumAggregator.Instance;
                case Aggregates.AggregateFunction.Avg:
                    return AverageAggregator.Instance;
                case Aggregates.AggregateFunction.Max:
                    return MaxAggregator.Instance;
                case Aggregates.AggregateFunction.Min:
                    return MinAggregator.Instance;
                case Aggregates.AggregateFunction.Count:
                    return CountAggregator.Instance;
                case Aggregates.AggregateFunction.CountDistinct:
                    return CountDistinctAggregator.Instance;
                case Aggregates.AggregateFunction.CountRows:
                    return CountRowsAggregator.Instance;
                case Aggregates.AggregateFunction.StDev:
                    return StDevAggregator.Instance;
                case Aggregates.AggregateFunction.StDevP:
                    return PopulationStDevAggregator.Instance;
                case Aggregates.AggregateFunction.Var:
                    return VarianceAggregator.Instance;
                case Aggregates.AggregateFunction.VarP:
                    return PopulationVarianceAggregator.Instance;
                case Aggregates.AggregateFunction.First:
                    return FirstAggregator.Instance;
                case Aggregates.AggregateFunction.Last:
                    return LastAggregator.Instance;
                case Aggregates.AggregateFunction.Median:
                    return MedianAggregator.Instance;
                case Aggregates.AggregateFunction.Mode:
                    return ModeAggregator.Instance;
                case Aggregates.AggregateFunction.DistinctSum:
                    return DistinctSumAggregator.Instance;
                case Aggregates.AggregateFunction.AggregateIf:
                    return AggregateIfAggregator.Instance;
                case Aggregates.AggregateFunction.ToArray:
                    return ToArrayAggregator.Instance;
                case Aggregates.AggregateFunction.Aggregate:
                    return new GenericAggregator();
                default:
                    // Any enum value without a case, including one added to AggregateFunction
                    // later, ends here.
                    throw new ArgumentOutOfRangeException(nameof(function), string.Format("Unknown function {0}", function));
            }
        }

        /// <summary>
        /// Computes sample variance as (n·Σx² − (Σx)²) / (n·(n−1)). Example: values 2 and 4 give
        /// sum 6, sum of squares 20, n 2, so (2·20 − 36) / (2·1) = 2. Fewer than two values give
        /// Null because the divisor would be zero.
        /// </summary>
        private static Variant SampleVariance(Variant sum, Variant sumOfSquares, int count)
        {
            if (count == 0)
                return Variant.Null;
            if (count == 1)
                return Variant.Null;
            // The count is widened to double before multiplying so n·(n−1) cannot overflow int for
            // large counts.
            return (new Variant(count) * sumOfSquares - sum * sum) / new Variant((double)count * (count - 1));
        }

        /// <summary>
        /// Computes population variance as (n·Σx² − (Σx)²) / n². With values 2 and 4 this is (40 −
        /// 36) / 4 = 1. No values give Null; one value gives 0 instead of computing it.
        /// </summary>
        private static Variant PopulationVariance(Variant sum, Variant sumOfSquares, int count)
        {
            if (count == 0)
                return Variant.Null;
            if (count == 1)
                return new Variant(0d);
            return (new Variant(count) * sumOfSquares - sum * sum) / new Variant((double)count * count);
        }

        /// <summary>
        /// Placeholder for the generic Aggregate function: it ignores every row, merges to its
        /// first input, yields Null and carries no state.
        /// </summary>
        private sealed class GenericAggregator : Aggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate aggregate, Variant[] data)
            {
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate aggregate1, ref Aggregates.Aggregate aggregate2)
            {
                return aggregate1;
            }

            public override Variant GetValue(ref Aggregates.Aggregate aggregate)
            {
                return Variant.Null;
            }

            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                return Array.Empty<Variant>();
            }

            /// <summary>
            /// Any saved state is ignored, since there is nothing to restore.
            /// </summary>
            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                return CreateAggregate();
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Aggregate, Variant.Null, 0);
            }
        }

        /// <summary>
        /// Base for functions that take a single argument per row. It forwards the first element of
        /// the row to the single-value overload, and by default returns VariantData as the result.
        /// </summary>
        private abstract class SingleValueAggregator : Aggregator, AggregateAccumulator
        {
            public override void Accumulate(ref Aggregates.Aggregate aggregate, Variant[] data)
            {
                // Only data[0] is read; further arguments are ignored, and an empty array would
                // throw.
                Accumulate(ref aggregate, data[0]);
            }

            public abstract void Accumulate(ref Aggregates.Aggregate aggregate, Variant data);

            public override Variant GetValue(ref Aggregates.Aggregate a)
            {
                return a.VariantData;
            }
        }

        /// <summary>
        /// Keeps the running total in VariantData, starting from Null; IntData is unused.
        /// </summary>
        private sealed class SumAggregator : SingleValueAggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                // Null values and empty strings are skipped, so a column of only such values
                // leaves the total at Null.
                if (!value.IsNullOrEmptyString)
                {
                    agg.VariantData += value;
                }
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate aggregate1, ref Aggregates.Aggregate aggregate2)
            {
                // Two empty sides produce a fresh Null aggregate; otherwise the totals are added
                // using Variant arithmetic.
                if (aggregate1.VariantData.IsNull && aggregate2.VariantData.IsNull)
                    return new Aggregates.Aggregate(Aggregates.AggregateFunction.Sum, Variant.Null, 0);
                aggregate1.VariantData += aggregate2.VariantData;
                return aggregate1;
            }

            public override Variant GetValue(ref Aggregates.Aggregate a)
            {
                return a.VariantData;
            }

            /// <summary>
            /// State layout: one element, the running total.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                return new Variant[1]
                {
                    a.VariantData
                };
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Sum, a[0], 0);
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Sum, Variant.Null, 0);
            }

            public static readonly Aggregator Instance = new SumAggregator();
        }

        /// <summary>
        /// Keeps the running total in VariantData and the number of counted values in IntData; the
        /// result is their quotient.
        /// </summary>
        private sealed class AverageAggregator : SingleValueAggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                // Skipped values count neither toward the total nor toward the divisor, so Null
                // and empty strings do not lower the average.
                if (value.IsNullOrEmptyString)
                {
                    return;
                }

                agg.VariantData += value;
                agg.IntData++;
            }

            /// <summary>
            /// Totals and counts are added separately so the merged average is weighted by the size
            /// of each side, e.g. (10, 4) and (2, 1) give 12 / 5 = 2.4.
            /// </summary>
            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                agg1.VariantData += agg2.VariantData;
                agg1.IntData += agg2.IntData;
                return agg1;
            }

            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                // With no counted values the average is Null rather than a division by zero;
                // otherwise e.g. total 10 and count 4 give 2.5.
                return agg.IntData > 0 ? agg.VariantData / new Variant(agg.IntData) : Variant.Null;
            }

            /// <summary>
            /// State layout: the total followed by the count.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                return new Variant[2]
                {
                    a.VariantData,
                    new Variant(a.IntData)
                };
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Avg, a[0], (int)a[1]);
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                // Starts the total at 0, not Null, so the first addition has a number to add to.
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Avg, new Variant(0), 0);
            }

            public static readonly Aggregator Instance = new AverageAggregator();
        }

        /// <summary>
        /// Keeps the largest value in VariantData and uses IntData as a flag: 0 means no value seen
        /// yet, 1 means VariantData holds a real value.
        /// </summary>
        private sealed class MaxAggregator : SingleValueAggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                if (value.IsNullOrEmptyString)
                    return;
                // The first non-empty value is taken as is, so no comparison is made against the
                // initial Null.
                if (agg.IntData == 0)
                {
                    agg.VariantData = value;
                    agg.IntData = 1;
                    return;
                }
                Variant variantData = agg.VariantData;
                // The stored value is replaced only when it compares lower than the new value; on
                // equality the earlier value is kept.
                agg.VariantData = variantData < value ? value : variantData;
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                // An empty first side gives the second side unchanged.
                if (agg1.IntData == 0)
                    return agg2;
                Variant maxValue = agg1.VariantData < agg2.VariantData ? agg2.VariantData : agg1.VariantData;
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Max, maxValue, 1);
            }

            public static readonly Aggregator Instance = new MaxAggregator();

            /// <summary>
            /// State layout: empty for an aggregate with no values, otherwise one element with the
            /// maximum; CreateAggregate(Variant[]) uses the length to restore the flag.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                if (a.IntData != 1)
                    return Array.Empty<Variant>();
                return new Variant[1]
                {
                    a.VariantData
                };
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Max, Variant.Null, 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                if (a.Length == 0)
                    return new Aggregates.Aggregate(Aggregates.AggregateFunction.Max, Variant.Null, 0);
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Max, a[0], 1);
            }
        }

        /// <summary>
        /// Mirror of MaxAggregator: keeps the smallest value in VariantData, with IntData as the
        /// "value seen" flag.
        /// </summary>
        private sealed class MinAggregator : SingleValueAggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                if (value.IsNullOrEmptyString)
                    return;
                if (agg.IntData == 0)
                {
                    agg.VariantData = value;
                    agg.IntData = 1;
                    return;
                }
                Variant variantData = agg.VariantData;
                // The stored value is replaced only when it compares greater than the new value;
                // on equality the earlier value is kept.
                agg.VariantData = variantData > value ? value : variantData;
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                // An empty first side gives the second side unchanged.
                if (agg1.IntData == 0)
                    return agg2;
                Variant minValue = agg1.VariantData > agg2.VariantData ? agg2.VariantData : agg1.VariantData;
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Min, minValue, 1);
            }

            public static readonly Aggregator Instance = new MinAggregator();

            /// <summary>
            /// State layout: empty when no value was seen, otherwise one element with the minimum.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                if (a.IntData != 1)
                    return Array.Empty<Variant>();
                return new Variant[1]
                {
                    a.VariantData
                };
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Min, Variant.Null, 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                if (a.Length == 0)
                    return new Aggregates.Aggregate(Aggregates.AggregateFunction.Min, Variant.Null, 0);
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Min, a[0], 1);
            }
        }

        /// <summary>
        /// Counts non-empty values in IntData; VariantData plays no part in the result.
        /// </summary>
        private sealed class CountAggregator : SingleValueAggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate a, Variant value)
            {
                // Null and empty-string values are not counted, unlike CountRows, which counts
                // every row.
                if (value.IsNullOrEmptyString)
                    return;
                ++a.IntData;
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate a1, ref Aggregates.Aggregate a2)
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Count, Variant.Null, a1.IntData + a2.IntData);
            }

            public override Variant GetValue(ref Aggregates.Aggregate a)
            {
                return new Variant(a.IntData);
            }

            /// <summary>
            /// State layout: one element, the count.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                return new Variant[1]
                {
                    new Variant(a.IntData)
                };
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Count, new Variant(0), 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                // The saved count is cast back to int; VariantData is set to Null here and 0 in
                // the parameterless overload, which makes no difference since only IntData is
                // read.
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Count, Variant.Null, (int)a[0]);
            }

            public static readonly Aggregator Instance = new CountAggregator();
        }

        /// <summary>
        /// Counts distinct values using a HashSet of Variants held in VariantData; equality is
        /// whatever Variant's hashing and comparison define. IntData is unused.
        /// </summary>
        private sealed class CountDistinctAggregator : SingleValueAggregator
        {
            private HashSet<Variant> GetValues(ref Aggregates.Aggregate a)
            {
                return (HashSet<Variant>)a.VariantData.ToObject();
            }

            public override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                // The set is fetched before the empty check, so VariantData must already hold a
                // set from CreateAggregate even when the value is skipped.
                var values = GetValues(ref agg);
                if (value.IsNullOrEmptyString)
                    return;
                values.Add(value);
            }

            /// <summary>
            /// Builds a new set holding the union of both sides, so duplicates across the two sides
            /// count once and neither input set is changed.
            /// </summary>
            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                var combinedAggregate = CreateAggregate();
                var values = GetValues(ref combinedAggregate);
                foreach (var item in GetValues(ref agg1))
                    values.Add(item);
                foreach (var item in GetValues(ref agg2))
                    values.Add(item);
                return combinedAggregate;
            }

            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                return new Variant(GetValues(ref agg).Count);
            }

            /// <summary>
            /// State layout: the distinct values themselves, in set enumeration order.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                return GetValues(ref a).ToArray();
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.CountDistinct,
                    Variant.FromObject(new HashSet<Variant>()), 0);
            }

            /// <summary>
            /// Duplicates in the saved array collapse when added to the new set.
            /// </summary>
            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                var values = new HashSet<Variant>();
                foreach (var value in a)
                    values.Add(value);
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.CountDistinct,
                    Variant.FromObject(values), 0);
            }

            public static readonly Aggregator Instance = new CountDistinctAggregator();
        }

        /// <summary>
        /// Counts rows regardless of their values; both Accumulate overloads just increment IntData
        /// and ignore the data.
        /// </summary>
        private sealed class CountRowsAggregator : Aggregator, AggregateAccumulator
        {
            public void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                ++agg.IntData;
            }

            public override void Accumulate(ref Aggregates.Aggregate aggregate, Variant[] data)
            {
                ++aggregate.IntData;
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.CountRows, Variant.Null,
                    agg1.IntData + agg2.IntData);
            }

            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                return new Variant(agg.IntData);
            }

            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                return new Variant[1]
                {
                    new Variant(a.IntData)
                };
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.CountRows, Variant.Zero, 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                // Restores the count from the first element; VariantData is not read by GetValue,
                // so its Null here differs harmlessly from the parameterless overload.
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.CountRows, Variant.Null, (int)a[0]);
            }

            public static readonly Aggregator Instance = new CountRowsAggregator();
        }

        /// <summary>
        /// Sample variance over the running sums kept by StatisticalAggregator.
        /// </summary>
        private sealed class VarianceAggregator : StatisticalAggregator
        {
            protected override Variant ComputeResult(Variant sum, Variant sumOfSquares, int count)
            {
                return SampleVariance(sum, sumOfSquares, count);
            }

            protected override Aggregates.AggregateFunction Function
            {
                get { return Aggregates.AggregateFunction.Var; }
            }

            public static readonly Aggregator Instance = new VarianceAggregator();
        }

        /// <summary>
        /// Population variance over the running sums kept by StatisticalAggregator.
        /// </summary>
        private sealed class PopulationVarianceAggregator : StatisticalAggregator
        {
            protected override Variant ComputeResult(Variant sum, Variant sumOfSquares, int count)
            {
                return PopulationVariance(sum, sumOfSquares, count);
            }

            protected override Aggregates.AggregateFunction Function
            {
                get { return Aggregates.AggregateFunction.VarP; }
            }

            public static readonly Aggregator Instance = new PopulationVarianceAggregator();
        }

        /// <summary>
        /// Sample standard deviation: the square root of the sample variance.
        /// </summary>
        private sealed class StDevAggregator : StatisticalAggregator
        {
            protected override Variant ComputeResult(Variant sum, Variant sumOfSquares, int count)
            {
                var variant = SampleVariance(sum, sumOfSquares, count);
                // A Null variance, with fewer than two values, stays Null instead of being
                // converted to double.
                if (variant.IsNull)
                    return variant;

                return new Variant(Math.Sqrt((double)variant));
            }

            protected override Aggregates.AggregateFunction Function
            {
                get { return Aggregates.AggregateFunction.StDev; }
            }

            public static readonly Aggregator Instance = new StDevAggregator();
        }

        /// <summary>
        /// Population standard deviation: the square root of the population variance.
        /// </summary>
        private sealed class PopulationStDevAggregator : StatisticalAggregator
        {
            protected override Variant ComputeResult(Variant sum, Variant sumOfSquares, int count)
            {
                var variant = PopulationVariance(sum, sumOfSquares, count);
                // Only the no-values case gives Null here; a single value gives variance 0 and so
                // a result of 0.
                if (variant.IsNull)
                    return variant;

                return new Variant(Math.Sqrt((double)variant));
            }

            protected override Aggregates.AggregateFunction Function
            {
                get { return Aggregates.AggregateFunction.StDevP; }
            }

            public static readonly Aggregator Instance = new PopulationStDevAggregator();
        }

        /// <summary>
        /// Keeps the first value passed in, with IntData as the "value taken" flag.
        /// </summary>
        private sealed class FirstAggregator : SingleValueAggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate a, Variant value)
            {
                // Once a value is taken, later rows are ignored. No empty check is made, so a
                // leading Null or empty string is itself kept as the first value.
                if (a.IntData != 0)
                    return;
                a.VariantData = value;
                a.IntData = 1;
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate a1, ref Aggregates.Aggregate a2)
            {
                // The first side wins whenever it holds a value, preserving row order when the
                // first side covers earlier rows.
                if (a1.IntData != 0)
                    return a1;
                return a2;
            }

            /// <summary>
            /// State layout: empty when no value was taken, otherwise one element; the length
            /// restores the flag.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                if (a.IntData != 1)
                    return Array.Empty<Variant>();
                return new Variant[1]
                {
                    a.VariantData
                };
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.First, Variant.Null, 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                if (a.Length == 0)
                    return new Aggregates.Aggregate(Aggregates.AggregateFunction.First, Variant.Null, 0);
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.First, a[0], 1);
            }

            public static readonly Aggregator Instance = new FirstAggregator();
        }

        /// <summary>
        /// Keeps the most recent value, overwriting on each row, including Null values; IntData is
        /// unused.
        /// </summary>
        private sealed class LastAggregator : SingleValueAggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                agg.VariantData = value;
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                // A Null value on the second side is treated as empty, so the first side is kept;
                // otherwise the second side's later value wins.
                if (agg2.VariantData.IsNull)
                    return agg1;
                return agg2;
            }

            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                return agg.VariantData;
            }

            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                return new Variant[1]
                {
                    a.VariantData
                };
            }

            /// <summary>
            /// Reads a[0] without checking length, so the state must always hold one element, as
            /// GetState produces.
            /// </summary>
            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Last, a[0], 0);
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Last, Variant.Null, 0);
            }

            public static readonly Aggregator Instance = new LastAggregator();
        }

        /// <summary>
        /// Collects every non-empty value in a List held in VariantData and uses IntData as a flag:
        /// 0 means the list may be unsorted, 1 means it is sorted.
        /// </summary>
        private sealed class MedianAggregator : SingleValueAggregator
        {
            private static bool IsUnsorted(ref Aggregates.Aggregate a)
            {
                return a.IntData == 0;
            }

            private static List<Variant> GetValues(ref Aggregates.Aggregate a)
            {
                return (List<Variant>)a.VariantData.ToObject();
            }

            public override void Accumulate(ref Aggregates.Aggregate a, Variant value)
            {
                if (value.IsNullOrEmptyString)
                    return;
                // Adding a value clears the sorted flag, so the next GetValue or GetState sorts
                // again.
                GetValues(ref a).Add(value);
                a.IntData = 0;
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                Aggregates.Aggregate combinedAggregate = CreateAggregate();
                // The merged list starts unsorted (flag 0), so it is sorted lazily when first
                // read.
                GetValues(ref combinedAggregate).AddRange(GetValues(ref agg1));
                GetValues(ref combinedAggregate).AddRange(GetValues(ref agg2));
                return combinedAggregate;
            }

            /// <summary>
            /// Sorts once on demand, then picks the middle. Example: [1, 2, 3, 4, 5] has odd count
            /// 5 and returns index (5−1)&gt;&gt;1 = 2, i.e. 3; [1, 2, 3, 4] has even count 4, mid
            /// 2, and returns (2 + 3) / 2 = 2.5.
            /// </summary>
            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                if (IsUnsorted(ref agg))
                {
                    // Sorting mutates the shared list and sets the flag through the ref parameter,
                    // so repeated reads skip the sort.
                    GetValues(ref agg).Sort();
                    agg.IntData = 1;
                }

                List<Variant> values = GetValues(ref agg);

                int count = values.Count;
                // No values give Null.
                if (count == 0)
                    return Variant.Null;

                if ((count & 0x1) != 0)
                    return values[(count - 1) >> 1];
                int mid = count >> 1;
                // The two middle values are averaged with Variant arithmetic, dividing by a double
                // so integer inputs still give a fractional midpoint.
                return (values[mid - 1] + values[mid]) / 2d;
            }

            /// <summary>
            /// State layout: the values in sorted order; the list is sorted first if needed and the
            /// flag is set, as in GetValue.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                var list = GetValues(ref a);
                if (IsUnsorted(ref a))
                {
                    list.Sort();
                    a.IntData = 1;
                }
                return list.ToArray();
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Median,
                    Variant.FromObject(new List<Variant>()), 0);
            }

            /// <summary>
            /// The restored list is sorted here, but the flag is left at 0, so the first read sorts
            /// it again.
            /// </summary>
            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                var values = new List<Variant>(a);
                values.Sort();
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Median, Variant.FromObject(values), 0);
            }

            public static readonly Aggregator Instance = new MedianAggregator();
        }

        /// <summary>
        /// Finds the most frequent value, holding a ModeState in VariantData; IntData is unused.
        /// </summary>
        private sealed class ModeAggregator : SingleValueAggregator
        {
            /// <summary>
            /// Holds a count per distinct value plus the current leader, kept up to date on each
            /// update so GetValue needs no scan.
            /// </summary>
            internal class ModeState
            {
                public KeyValuePair<Variant, int> MostFrequentItem = new KeyValuePair<Variant, int>(Variant.Null, 0);
                public readonly Dictionary<Variant, int> Values = new Dictionary<Variant, int>();
            }

            /// <summary>
            /// The leader changes only when a count strictly exceeds the leader's, so on a tie the
            /// value that reached that count first stays.
            /// </summary>
            private static void UpdateMostFrequent(ModeState a, Variant value, int valueCount)
            {
                if (a.MostFrequentItem.Value >= valueCount)
                    return;
                a.MostFrequentItem = new KeyValuePair<Variant, int>(value, valueCount);
            }

            public override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                // The state is fetched before the Null check, so VariantData must already hold a
                // ModeState from CreateAggregate.
                var aggInfo = (ModeState)agg.VariantData.ToObject();

                // Only Null values are skipped; empty strings are counted like any other value.
                if (value.IsNull)
                {
                    return;
                }

                if (aggInfo.Values.ContainsKey(value))
                {
                    aggInfo.Values[value]++;
                    UpdateMostFrequent(aggInfo, value, aggInfo.Values[value]);
                }
                else
                {
                    aggInfo.Values.Add(value, 1);
                    UpdateMostFrequent(aggInfo, value, 1);
                }
            }

            /// <summary>
            /// Builds a new state: copies the first side's counts and leader, then adds the second
            /// side's counts, updating the leader as each sum grows. Example: {a:2, b:1} with
            /// leader a, merged with {b:2}, gives b:3, which exceeds 2 and becomes the leader.
            /// </summary>
            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                var ai1 = (ModeState)agg1.VariantData.ToObject();
                var ai2 = (ModeState)agg2.VariantData.ToObject();
                var resultAggInfo = new ModeState { MostFrequentItem = ai1.MostFrequentItem };
                foreach (var value in ai1.Values)
                    resultAggInfo.Values.Add(value.Key, value.Value);
                foreach (var value in ai2.Values)
                {
                    if (resultAggInfo.Values.ContainsKey(value.Key))
                    {
                        resultAggInfo.Values[value.Key] += value.Value;
                        UpdateMostFrequent(resultAggInfo, value.Key, resultAggInfo.Values[value.Key]);
                    }

                    else
                    {
                        resultAggInfo.Values.Add(value.Key, value.Value);
                        UpdateMostFrequent(resultAggInfo, value.Key, value.Value);
                    }
                }

                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Mode, Variant.FromObject(resultAggInfo), 0);
            }

            /// <summary>
            /// An aggregate with no values returns the Null key of the initial leader.
            /// </summary>
            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                var aggInfo = (ModeState)agg.VariantData.ToObject();

                return aggInfo.MostFrequentItem.Key;
            }

            /// <summary>
            /// State layout: pairs of value and count, so the array length is twice the number of
            /// distinct values.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                var aggInfo = (ModeState)a.VariantData.ToObject();

                var result = new Variant[aggInfo.Values.Count * 2];
                int count = 0;
                foreach (var value in aggInfo.Values)
                {
                    result[count++] = value.Key;
                    result[count++] = new Variant(value.Value);
                }

                return result;
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Mode, Variant.FromObject(new ModeState()), 0);
            }

            /// <summary>
            /// Reads the pairs back and picks the leader with a strict comparison, so among equal
            /// counts the one earliest in the array wins. A trailing unpaired element is ignored by
            /// the i + 1 bound.
            /// </summary>
            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                var ai = new ModeState();

                for (int i = 0; i + 1 < a.Length; i += 2)
                {
                    var value = a[i];
                    int count = (int)a[i + 1];

                    // Dictionary.Add throws if the same value appears twice in the saved pairs.
                    ai.Values.Add(value, count);
                    if (count > ai.MostFrequentItem.Value)
                        ai.MostFrequentItem = new KeyValuePair<Variant, int>(value, count);
                }

                return new Aggregates.Aggregate(Aggregates.AggregateFunction.Mode, Variant.FromObject(ai), 0);
            }

            public new static readonly Aggregator Instance = new ModeAggregator();
        }

        /// <summary>
        /// Sums values distinct by the row's first argument: each row passes data[0] as the
        /// dictionary key and data[1] as the amount stored for it, and the result sums the stored
        /// amounts. A cached total sits in DistinctSumState.Value.
        /// </summary>
        private sealed class DistinctSumAggregator : Aggregator
        {
            internal class DistinctSumState
            {
                /// <summary>
                /// Maps each distinct data[0] to the data[1] of the first row that brought it;
                /// later rows with the same data[0] are ignored.
                /// </summary>
                public readonly Dictionary<Variant, Variant> DistinctValues = new Dictionary<Variant, Variant>();
                /// <summary>
                /// Cached sum; Null means it must be recomputed on the next GetValue.
                /// </summary>
                public Variant Value = Variant.Null;
            }

            public override void Accumulate(ref Aggregates.Aggregate agg, Variant[] data)
            {
                Variant value = data[0];
                Variant key = data[1];
                // A Null data[0] or a Null or empty data[1] leaves the aggregate unchanged.
                if (value.IsNull || key.IsNullOrEmptyString)
                {
                    return;
                }
                var mda = (DistinctSumState)agg.VariantData.ToObject();
                if (mda.DistinctValues.ContainsKey(value))
                {
                    return;
                }
                mda.DistinctValues.Add(value, key);
                // Any new entry invalidates the cached sum.
                mda.Value = Variant.Null;
            }

            /// <summary>
            /// Builds a new state with the first side's entries, then adds the second side's
            /// entries only for keys not already present, so on a clash the first side's amount
            /// wins. The cache starts Null, so the sum is recomputed on read.
            /// </summary>
            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                var combinedAggregate = new DistinctSumState();
                var mda1 = (DistinctSumState)agg1.VariantData.ToObject();
                var mda2 = (DistinctSumState)agg2.VariantData.ToObject();
                foreach (var pair1 in mda1.DistinctValues)
                {
                    combinedAggregate.DistinctValues.Add(pair1.Key, pair1.Value);
                }

                foreach (var pair2 in mda2.DistinctValues.Where(pair => !combinedAggregate.DistinctValues.ContainsKey(pair.Key)))
                {
                    combinedAggregate.DistinctValues.Add(pair2.Key, pair2.Value);
                }

                return new Aggregates.Aggregate(Aggregates.AggregateFunction.DistinctSum,
                    Variant.FromObject(combinedAggregate), 0);
            }


            /// <summary>
            /// Empty gives Null. Otherwise the amounts are summed from Variant.Zero and cached;
            /// e.g. entries {x:5, y:3} give 8. The cache is stored on the shared state object.
            /// </summary>
            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                var mda = (DistinctSumState)agg.VariantData.ToObject();
                if (mda.DistinctValues.Count == 0)
                {
                    return Variant.Null;
                }

                if (mda.Value.IsNull)
                {
                    mda.Value =
                        mda.DistinctValues.Values.Aggregate(Variant.Zero, (sum, item) => sum + item);
                }

                return mda.Value;
            }

            /// <summary>
            /// State layout: pairs of key and amount; the cached sum is not saved and is rebuilt on
            /// read.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                var mda = (DistinctSumState)a.VariantData.ToObject();

                var result = new Variant[mda.DistinctValues.Count * 2];
                int count = 0;
                foreach (var pair in mda.DistinctValues)
                {
                    result[count++] = pair.Key;
                    result[count++] = pair.Value;
                }

                return result;
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.DistinctSum,
                    Variant.FromObject(new DistinctSumState()), 0);
            }

            /// <summary>
            /// Pairs are read in order; an odd trailing element is ignored, and a repeated key
            /// makes Dictionary.Add throw.
            /// </summary>
            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                var mda = new DistinctSumState();
                for (int i = 0; i + 1 < a.Length; i += 2)
                    mda.DistinctValues.Add(a[i], a[i + 1]);

                return new Aggregates.Aggregate(Aggregates.AggregateFunction.DistinctSum,
                    Variant.FromObject(mda), 0);
            }

            public new static readonly Aggregator Instance = new DistinctSumAggregator();
        }

        /// <summary>
        /// Conditional aggregate. Each row passes a condition, the name of an inner function and
        /// that function's arguments; rows with a true condition are fed to an inner Aggregate held
        /// in VariantData.
        /// </summary>
        private sealed class AggregateIfAggregator : Aggregator
        {
            public override void Accumulate(ref Aggregates.Aggregate agg, Variant[] data)
            {
                // data[0] is cast to bool, so it must be convertible; a false condition skips the
                // row entirely.
                bool condition = (bool)data[0];
                if (!condition)
                    return;
                // The inner aggregate is created from the function name in data[1] on the first
                // accepted row only; later rows' data[1] is not read.
                Aggregates.Aggregate fia = agg.VariantData.IsNull
                    ? Aggregates.Aggregate.Create(Aggregates.AggregateFunctions.Parse((string)data[1]))
                    : (Aggregates.Aggregate)agg.VariantData.ToObject();
                // The inner aggregate receives the arguments after the condition and function
                // name; it is then stored back in VariantData so later rows and GetValue see the
                // updated inner state.
                fia.Accumulate(data.Skip(2).ToArray());
                agg.VariantData = Variant.FromObject(fia);
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                // An empty side gives the other side unchanged.
                if (agg1.VariantData.IsNull)
                    return agg2;
                if (agg2.VariantData.IsNull)
                    return agg1;
                var fia1 = (Aggregates.Aggregate)agg1.VariantData.ToObject();
                var fia2 = (Aggregates.Aggregate)agg2.VariantData.ToObject();
                // Delegates merging to the inner aggregate's own Combine and wraps the result in a
                // new outer aggregate.
                fia1 = fia1.Combine(ref fia2);
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.AggregateIf,
                    Variant.FromObject(fia1), 0);
            }

            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                // No accepted rows means no inner aggregate exists, so the result is Null.
                if (agg.VariantData.IsNull)
                    return Variant.Null;
                var fia = (Aggregates.Aggregate)agg.VariantData.ToObject();
                return fia.GetValue();
            }

            /// <summary>
            /// State layout: the inner function's name as a string, followed by the inner
            /// aggregate's own state; empty when no row was accepted.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                if (a.VariantData.IsNull)
                    return Array.Empty<Variant>();
                var fia = (Aggregates.Aggregate)a.VariantData.ToObject();
                return new[] { new Variant(fia.Function.ToString()) }.Concat(fia.State).ToArray();
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.AggregateIf, Variant.Null, 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                // A null or empty state restores the empty aggregate.
                if (a == null || a.Length < 1)
                {
                    return CreateAggregate();
                }

                // The first element is parsed back to the inner function and the rest is handed to
                // it as its saved state.
                var fi = Aggregates.Aggregate.Create(Aggregates.AggregateFunctions.Parse(a[0].ToString()),
                    a.Skip(1).ToArray());

                return new Aggregates.Aggregate(Aggregates.AggregateFunction.AggregateIf,
                    Variant.FromObject(fi), 0);
            }

            public new static readonly Aggregator Instance = new AggregateIfAggregator();
        }

        /// <summary>
        /// Collects every non-Null value into a List held in VariantData and returns them as an
        /// object array.
        /// </summary>
        private sealed class ToArrayAggregator : Aggregator
        {
            private static List<Variant> GetValues(ref Aggregates.Aggregate a)
            {
                return (List<Variant>)a.VariantData.ToObject();
            }

            public override void Accumulate(ref Aggregates.Aggregate aggregate, Variant[] args)
            {
                Variant value = args[0];
                // Only Null values are skipped; empty strings are kept.
                if (value.IsNull)
                {
                    return;
                }

                var aggList = (List<Variant>)aggregate.VariantData.ToObject();
                aggList.Add(value);
            }

            /// <summary>
            /// Concatenates into a new list, first side before second, so row order is kept when
            /// the sides are in order; neither input list changes.
            /// </summary>
            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                var list1 = GetValues(ref agg1);
                var list2 = GetValues(ref agg2);

                return new Aggregates.Aggregate(Aggregates.AggregateFunction.ToArray,
                    Variant.FromObject(list1.Concat(list2).ToList()), 0);
            }

            /// <summary>
            /// Each Variant is unwrapped with ToObject, so the result is an array of plain objects
            /// wrapped in a single Variant.
            /// </summary>
            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                return Variant.FromObject(GetValues(ref agg).Select(item => item.ToObject()).ToArray());
            }

            /// <summary>
            /// State layout: the collected values in order.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                var list = GetValues(ref a);
                return list.ToArray();
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.ToArray,
                    Variant.FromObject(new List<Variant>()), 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                return new Aggregates.Aggregate(Aggregates.AggregateFunction.ToArray,
                    Variant.FromObject(new List<Variant>(a)), 0);
            }

            public new static readonly Aggregator Instance = new ToArrayAggregator();
        }

        /// <summary>
        /// Shared base for variance and standard deviation. It keeps the running sum and sum of
        /// squares in a StatisticalState held in VariantData, and the count of values in IntData;
        /// subclasses supply the formula and their function.
        /// </summary>
        private abstract class StatisticalAggregator : SingleValueAggregator
        {
            public override Variant GetValue(ref Aggregates.Aggregate agg)
            {
                var state = (StatisticalState)agg.VariantData.ToObject();
                // The count comes from IntData, not from the state object, so both must be kept
                // together.
                return ComputeResult(state.Sum, state.SumOfSquares, agg.IntData);
            }

            public override Aggregates.Aggregate Combine(Aggregates.Aggregate agg1, ref Aggregates.Aggregate agg2)
            {
                var state1 = (StatisticalState)agg1.VariantData.ToObject();
                var state2 = (StatisticalState)agg2.VariantData.ToObject();
                // Sums and counts add directly, which is what makes these partial results
                // mergeable: (Σx, Σx², n) of the whole equals the sum of the parts.
                var combinedState = new StatisticalState
                {
                    Sum = state1.Sum + state2.Sum,
                    SumOfSquares = state1.SumOfSquares + state2.SumOfSquares
                };
                // The merged aggregate takes the subclass's function, so a variance merge stays a
                // variance.
                return new Aggregates.Aggregate(Function,
                    Variant.FromObject(combinedState), agg1.IntData + agg2.IntData);
            }

            /// <summary>
            /// Sealed so every subclass accumulates the same three quantities; only the final
            /// formula differs.
            /// </summary>
            public sealed override void Accumulate(ref Aggregates.Aggregate agg, Variant value)
            {
                // The state is fetched before the empty check, so VariantData must already hold a
                // StatisticalState from CreateAggregate.
                var state = (StatisticalState)agg.VariantData.ToObject();
                if (value.IsNullOrEmptyString)
                    return;
                // Example: values 2 then 4 move the state from (0, 0, 0) to (2, 4, 1) to (6, 20,
                // 2) for sum, sum of squares and count.
                state.Sum += value;
                state.SumOfSquares += value * value;
                ++agg.IntData;
            }

            /// <summary>
            /// State layout: sum, sum of squares, count.
            /// </summary>
            internal override Variant[] GetState(ref Aggregates.Aggregate a)
            {
                var state = (StatisticalState)a.VariantData.ToObject();
                return new Variant[3]
                {
                    state.Sum,
                    state.SumOfSquares,
                    new Variant(a.IntData)
                };
            }

            internal override Aggregates.Aggregate CreateAggregate()
            {
                // Both sums start at Variant.Zero so the first addition has a number to add to.
                return new Aggregates.Aggregate(Function,
                    Variant.FromObject(new StatisticalState {Sum = Variant.Zero, SumOfSquares = Variant.Zero}), 0);
            }

            internal override Aggregates.Aggregate CreateAggregate(Variant[] a)
            {
                // A null array or one with fewer than two elements restores the empty aggregate;
                // otherwise the three saved elements are read in GetState's order.
                if (a == null || a.Length < 2)
                {
                    return CreateAggregate();
                }

                return new Aggregates.Aggregate(Function,
                    Variant.FromObject(new StatisticalState {Sum = a[0], SumOfSquares = a[1]}), (int)a[2]);
            }

            /// <summary>
            /// Mutable holder for the two running sums; Accumulate updates it in place through
            /// VariantData.
            /// </summary>
            internal class StatisticalState
            {
                public Variant Sum;
                public Variant SumOfSquares;
            }

            /// <summary>
            /// Turns the sums and count into the final result; subclasses choose the sample or
            /// population formula.
            /// </summary>
            protected abstract Variant ComputeResult(Variant sum, Variant sumOfSquares, int count);

            /// <summary>
            /// The function recorded on aggregates this class creates, so merged and restored
            /// aggregates keep the subclass's identity.
            /// </summary>
            protected abstract Aggregates.AggregateFunction Function { get; }
        }
    }
}
