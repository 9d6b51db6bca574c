/*
 * Turns a list of point values into error-bar results. ErrorValueCalculator takes each point's
 * positive and negative error from an explicit list of error values or, failing that, from an
 * aggregated data field, keeping a running index across points. FixedErrorCalculator applies one
 * non-negative offset to both sides of each value. Their working methods return null for a null or
 * empty list and an illegal result for a null or NaN value, and both calculators report that the
 * join is not replaced.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class ErrorValueCalculator : IVariabilityCalculator
    {
        public ErrorValueCalculator(IErrorBar variability)
        {
            this._errorBarVariability = variability;
            this._idx = 0;
        }

        IErrorBar _errorBarVariability;
        /// <summary>
        /// Position in errorValues of the next point; only the negative lookup advances it, and
        /// _calculateBy resets it at the start of each run.
        /// </summary>
        int _idx;

        public bool _replaceJoin()
        {
            return false;
        }

        double? getPositiveOrNegative(IPointView slice, CartesianPlotView3 plotView, bool isPositive)
        {
            List<IErrorValue> errorValuesNotNull = this._errorBarVariability.errorValues;
            if (errorValuesNotNull != null)
            {
                // When an error list is present the error field is never consulted. An index past
                // the end yields a stored fallback, and a null entry yields null.
                if (this._idx < errorValuesNotNull.Count)
                {
                    IErrorValue error;
                    if (isPositive)
                    {
                        error = errorValuesNotNull[this._idx];
                        if (error == null)
                            return null;
                        else
                            return error.positive;
                    }
                    else
                    {
                        // The post-increment moves to the next entry, so for each point the
                        // positive side must be read before the negative side, as _calculateBy
                        // does.
                        error = errorValuesNotNull[this._idx++];
                        if (error == null)
                            return null;
                        else
                            return error.negative;
                    }
                }
                else
                    return EmbeddedArrays.GetDouble(2);
            }
            
            string errorFieldNotNull = this._errorBarVariability.errorField;
            if (errorFieldNotNull != null)
            {

                IDataField field = plotView._getPlotDefinition()._dataSchema._getDataField(errorFieldNotNull);
                if (field != null)
                {
                    int? count = null;

                    // With the default aggregate a count of 1 is passed to the aggregator; any
                    // other aggregate gets a null count.
                    if (this._errorBarVariability.aggregate == default(Aggregate))
                        count = 1;
                    ChartValue error = AggregateDispatcher._defaultAggregate._aggregate(slice._getDataSlices(), field, this._errorBarVariability.aggregate, count);
                    if (error == null || !ValueConverter2.IsMarkerType(error) || NumberUtil.isNaN((double)error))
                    {
                        return EmbeddedArrays.GetDouble(2);
                    }
                    else
                    {
                        return (double)error;
                    }
                }
            }
            return EmbeddedArrays.GetDouble(2);
        }

        public List<IVariabilityResult> _calculate(List<double?> values)
        {
            return null;
        }

        public List<IVariabilityResult> _calculateBy(List<double?> values, List<IPointView> slices, CartesianPlotView3 plotView)
        {
            if (values != null && values.Count > 0)
            {
                List<IVariabilityResult> errorBars = new List<IVariabilityResult>();
                this._idx = 0;
                for (int i = 0; i < values.Count; i++)
                {
                    IVariabilityResult errorBar = null;
                    // slices is read at the same index as values, so it needs at least as many
                    // entries.
                    IPointView slice = slices[i];
                    double? valueAt = values[i];
                    // Null or NaN points get an illegal result and skip the error lookups, so _idx
                    // does not advance. With values [1, NaN, 3] and errorValues [a, b], point 0
                    // uses a, point 1 is illegal and point 2 uses b.
                    if (valueAt == null || NumberUtil.isNaN(valueAt.Value))
                    {
                        errorBar = FormulaResult._illegal();
                    }
                    else
                    {
                        double? pos = this.getPositiveOrNegative(slice, plotView, true);
                        double? neg = this.getPositiveOrNegative(slice, plotView, false);

                        errorBar = FormulaResult.From(pos, neg, (double)values[i]);
                    }
                    errorBars.Add(errorBar);
                }
                return errorBars;
            }
            return null;
        }
    }

    class FixedErrorCalculator : IVariabilityCalculator
    {
        double _offset;

        public FixedErrorCalculator()
        {
            this._offset = EmbeddedArrays.GetDouble(42);
        }

        public bool _replaceJoin()
        {
            return false;
        }


        public double? offset{
            set {
                // A null value leaves the current offset unchanged, and a negative value throws
                // ErrorMessageException carrying that value. Zero or more replaces the offset.
                if (!(value == null)) {
                    double d = 0.0;
                    if (value < d) {
                        throw new ErrorMessageException((ErrorCode)EmbeddedArrays.GetInt(35), new object[] {
                            value
                        });
                    }
                }
                if (value != null) {
                    this._offset = (double)value;
                }
            }
        }

        public List<IVariabilityResult> _calculate(List<double?> values)
        {
            if (values != null && values.Count > 0)
            {
                List<IVariabilityResult> errorBars = new List<IVariabilityResult>();
                foreach (double? value in values)
                {
                    if (value == null || NumberUtil.isNaN((double)value))
                    {
                        errorBars.Add(FormulaResult._illegal());
                    }
                    else
                    {
                        // Both sides use the same offset: with offset 2, values [5, null] give
                        // From(2, 2, 5) followed by an illegal result.
                        errorBars.Add(FormulaResult.From(this._offset, this._offset, (double)value));
                    }
                }
                return errorBars;
            }
            return null;
        }
    }
}
