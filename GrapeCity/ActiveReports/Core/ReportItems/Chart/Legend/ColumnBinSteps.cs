/*
 * Builds a bin-step field derived from a date source field, named by the bin option's output name,
 * and turns a value range into an ordered list of bin edges. toSteps uses the bin option's
 * explicit steps when there are any and pins them to start at min and end at max. Otherwise it
 * takes ticks from a TickCalculator over the range. Two instances are equal only when the base
 * comparison passes and both wrap equal source fields.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class ColumnBinSteps : DataFieldBase, IOriginalFieldSteps, IDataField, IEqualityChecker<IDataField>
    {
        private readonly IDateDataField sourceField;
        private readonly IBinTransform binOption;
        public IBinTransform _option()
        {
            return this.binOption;
        }

        public IDataField originalField()
        {
            return this.sourceField;
        }

        /// <summary>
        /// The base gets its name from option.outputAs and its data source from the source field.
        /// The option and field are kept for later use by toSteps and equalsWith.
        /// </summary>
        public ColumnBinSteps(IBinTransform option, IDateDataField field) : base(option.outputAs, (GrapeCity.DataVisualization.Options.DataType)1, field._dataSource)
        {
            if (field == null)
            {
                throw new ErrorMessageException(
                    (GrapeCity.DataVisualization.Chart.ErrorCode)34,
                    System.Array.Empty<object>());
            }

            this.binOption = option;
            this.sourceField = field;
        }

        /// <summary>
        /// With no bin settings the result is an empty list. A bin whose steps list is null, not an
        /// array or empty falls back to calculated ticks rather than explicit edges.
        /// </summary>
        public List<double> toSteps(double min, double max)
        {
            IBinning bin = this._option().bin;
            if (bin != null)
            {
                List<double> steps = bin.steps;
                if (steps != null)
                {
                    if (ArrayTypeChecks.isArray(steps))
                    {
                        if (steps.Count > 0)
                        {
                            return this.BuildExplicitSteps(min, max, steps);
                        }
                    }
                }

                return this.BuildNiceSteps(min, max, EmbeddedArrays.GetDouble(32));
            }

            return new List<double>();
        }

        /// <summary>
        /// The result always starts with min, and a sorted step is added only if it is strictly
        /// above the last value kept, so duplicates and steps at or below min are dropped. Max is
        /// appended only when the last kept value is below it. Example with min 0 and max 10: steps
        /// [5, 2, 12] sort to [2, 5, 12] and give [0, 2, 5, 12] with no max added, while steps [-3,
        /// 4] give [0, 4, 10].
        /// </summary>
        private List<double> BuildExplicitSteps(double min, double max, List<double> steps)
        {
            double last = default;
            List<double> result = new List<double>();
            List<double> sorted = ArrayExtensions.concat(new List<double>(), steps);
            // The steps must be in ascending order, because the strictly-increasing filter below
            // would otherwise drop valid edges that follow a larger one.
            ArrayExtensions.SortWith(sorted, new System.Comparison<double>((f, g) => f > g ? 1 : f < g ? -1 : 0));
            last = min;
            ArrayExtensions.Append(result, new double[] { last });
            foreach (double step in sorted)
            {
                if (step > last)
                {
                    ArrayExtensions.Append(result, new double[] { step });
                    last = step;
                }
            }

            if (last < max)
            {
                ArrayExtensions.Append(result, new double[] { max });
            }

            return result;
        }

        /// <summary>
        /// The default count applies only to callers that omit it; toSteps always passes its own
        /// value.
        /// </summary>
        private List<double> BuildNiceSteps(double min, double max, double count = 4)
        {
            TickCalculator calculator = new TickCalculator(min, max, count);
            return calculator._ticks();
        }

        /// <summary>
        /// Both sides must be ColumnBinSteps, so a LineBinSteps over an equal source field never
        /// matches.
        /// </summary>
        public override bool equalsWith(IDataField other)
        {
            if (!base.equalsWith(other))
            {
                return false;
            }

            if (other is ColumnBinSteps)
            {
                ColumnBinSteps steps = other as ColumnBinSteps;
                return this.originalField().equalsWith(steps.originalField());
            }

            return false;
        }
    }
}
