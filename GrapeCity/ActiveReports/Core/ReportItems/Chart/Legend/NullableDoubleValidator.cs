/*
 * Validates an optional double against NaN, an integer-only rule and inclusive or exclusive
 * bounds. Out-of-range values are either clamped to the violated bound or turned into null. Every
 * rejection is first reported through ThrowValidationError with an error code read from
 * EmbeddedArrays. The same bounds and flags also drive the JSON schema that the validator
 * describes.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class NullableDoubleValidator : ValidatorBase<double?>, ISchemaDescribable
    {
        private readonly double? minValue;
        private readonly double? maxValue;
        private readonly bool clampToRange;
        private readonly bool integerOnly;
        private readonly bool exclusiveMinimum;
        private readonly bool exclusiveMaximum;
        public NullableDoubleValidator(bool required, double? minValue = null, double? maxValue = null, bool clampToRange = false, bool integerOnly = false, bool exclusiveMinimum = false, bool exclusiveMaximum = false) : base(required)
        {
            this.minValue = minValue;
            this.maxValue = maxValue;
            this.clampToRange = clampToRange;
            this.integerOnly = integerOnly;
            this.exclusiveMinimum = exclusiveMinimum;
            this.exclusiveMaximum = exclusiveMaximum;
        }
        /// <summary>
        /// A null value passes through unchanged. NaN is rejected before any other check. When
        /// integerOnly is set, a fractional value is rejected before the range checks, so it is
        /// never clamped.
        /// </summary>
        public override double? validate(double? value, string path, object obj)
        {
            if (value == null)
            {
                return null;
            }
            if (double.IsNaN(value.Value) == false) {
                if (integerOnly) {
                    if (HashHelper._isInteger(value.Value) == false) {
                        ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(18));
                        return null;
                    }
                }
                if (minValue != null) {
                    // For example, with minValue 0 and an inclusive bound, -1 fails and 0 passes.
                    // With exclusiveMinimum, 0 fails as well.
                    if (exclusiveMinimum && value <= minValue || !exclusiveMinimum && value < minValue) {
                        if (exclusiveMinimum)
                        {
                            ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(59), minValue);
                        }
                        else
                        {
                            ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(57), minValue);
                        }
                        // For example, with minValue 0, maxValue 10 and clampToRange, the value 12
                        // is reported and then returned as 10, and -3 is returned as 0. Without
                        // clamping, both yield null.
                        if (clampToRange) {
                            value = minValue;
                        }
                        else {
                            return null;
                        }
                    }
                }
                if (maxValue != null) {
                    if (exclusiveMaximum && value >= maxValue || !exclusiveMaximum && value > maxValue) {
                        if (exclusiveMaximum)
                        {
                            ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(58), maxValue);
                        }
                        else
                        {
                            ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(31), maxValue);
                        }
                        // After a value is clamped to the maximum, it is returned as that bound.
                        // The minimum was already checked earlier in the method.
                        if (clampToRange) {
                            value = maxValue;
                        }
                        else {
                            return null;
                        }
                    }
                }
                return value;
            }
            else
            {
                ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17), value);
                return null;
            }
        }
        /// <summary>
        /// An integerOnly validator describes itself with an IntegerSchema, and any other validator
        /// with a NumberSchema. Both carry the same exclusivity flags that validate uses.
        /// </summary>
        public JsonSchemaDescription _getJsonSchemaDescription() {
            if (integerOnly) {
                int? minimum = null;
                if (minValue != null) {
                    // The cast to int drops the fractional part, so minValue 1.5 is described as 1
                    // even though validate compares against 1.5.
                    minimum = (int)minValue;
                }
                int? maximum = null;
                if (maxValue != null) {
                    maximum = (int)maxValue;
                }
                return new IntegerSchema(minimum, maximum, exclusiveMinimum, exclusiveMaximum);
            }
            return new NumberSchema(minValue, maxValue, exclusiveMinimum, exclusiveMaximum);
        }
    }
}
