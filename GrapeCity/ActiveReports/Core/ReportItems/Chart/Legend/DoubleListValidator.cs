/*
 * Checks a list of doubles in place against an optional required length, optional lower and upper
 * bounds and NaN, truncating lists that are too long. Each rejected element is reported through
 * ThrowValidationError and then either overwritten with the replacement value or causes the whole
 * result to become null. All settings are fixed at construction, so one instance can be reused
 * across calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DoubleListValidator : ValidatorBase<System.Collections.Generic.List<double>>
    {
        private readonly int? length;
        private readonly double? minValue;
        private readonly double? maxValue;
        private readonly bool allowEmpty;
        private readonly double? replacement;
        private readonly bool exclusiveMinimum;
        private readonly bool exclusiveMaximum;
        public DoubleListValidator(bool required, int? length = null, double? minValue = null, double? maxValue = null, bool allowEmpty = false, double? replacement = null, bool exclusiveMinimum = false, bool exclusiveMaximum = false) : base(required)
        {
            this.length = length;
            this.minValue = minValue;
            this.maxValue = maxValue;
            this.allowEmpty = allowEmpty;
            this.replacement = replacement;
            this.exclusiveMinimum = exclusiveMinimum;
            this.exclusiveMaximum = exclusiveMaximum;
        }
        /// <summary>
        /// A null list passes through as null. An empty list is returned unchanged only when
        /// allowEmpty is set. Otherwise the result depends on GetStrictMode for the owning object:
        /// strict mode reports an error, and non-strict mode yields null.
        /// </summary>
        public override System.Collections.Generic.List<double> validate(System.Collections.Generic.List<double> value, string path, object obj)
        {
            if (value == null)
            {
                return null;
            }
            // Empty input is decided before the length check, so allowEmpty lets an empty list
            // through even when a fixed length is configured.
            if (value.Count == 0) {
                if (allowEmpty) {
                    return value;
                }
                // GetStrictMode returns a nullable flag, and only an explicit true counts as
                // strict; both null and false take the quiet null path.
                var isStrict = GetStrictMode(obj);
                if (isStrict.HasValue && isStrict.Value) {
                    ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                }
                else {
                    return null;
                }
            }

            // Longer lists are cut down to the configured length. For example, with length 3, the
            // list [1, 2, 3, 4] is sliced to [1, 2, 3]. Shorter lists are reported and yield null,
            // because they cannot be padded.
            if (length != null) {
                if (value.Count > length) {
                    value = ArrayExtensions.slice(value, 0, length.Value);
                }
                else if (value.Count < length) {
                    ThrowValidationError(value, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                    return null;
                }
            }

            // The replacement is copied once into a local so that every rejected element, whether
            // NaN, below the minimum or above the maximum, is handled the same way.
            var mValue = replacement;
            // The checks run in order for each element: NaN first, then the minimum, then the
            // maximum. A value that has just been replaced is therefore range-checked again by the
            // later tests.
            for (var i = 0; i < value.Count; i++) {
                if (double.IsNaN(value[i])) {
                    ThrowValidationError(value[i], path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                    if (mValue != null)
                    {
                        // This writes into the list being validated, so the returned list holds
                        // the substituted values.
                        value[i] = mValue.Value;
                    }
                    else
                    {
                        return null;
                    }
                }
                if (minValue != null) {
                    // With exclusiveMinimum, a value equal to minValue is rejected; without it,
                    // only smaller values are rejected. For example, with minValue 0, the value 0
                    // fails only in exclusive mode. Each bound reports its own error code so that
                    // the message can name the limit.
                    if (exclusiveMinimum && value[i] <= minValue || !exclusiveMinimum && value[i] < minValue) {
                        if (exclusiveMinimum)
                        {
                            ThrowValidationError(value[i], path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(59), minValue);
                        }
                        else
                        {
                            ThrowValidationError(value[i], path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(57), minValue);
                        }
                        // For example, with minValue 0, replacement 0 and input [-1, 5], the first
                        // element is reported and then set to 0, giving the result [0, 5]. Without
                        // a replacement, the first failure makes the whole result null.
                        if (mValue != null)
                        {
                            value[i] = mValue.Value;
                        }
                        else
                        {
                            return null;
                        }
                    }
                }
                if (maxValue != null) {
                    // This mirrors the minimum test. With exclusiveMaximum, a value equal to
                    // maxValue is rejected; otherwise only larger values are rejected.
                    if (exclusiveMaximum && value[i] >= maxValue || !exclusiveMaximum && value[i] > maxValue) {
                        if (exclusiveMaximum)
                        {
                            ThrowValidationError(value[i], path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(58), maxValue);
                        }
                        else
                        {
                            ThrowValidationError(value[i], path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(31), maxValue);
                        }
                        if (mValue != null)
                        {
                            value[i] = mValue.Value;
                        }
                        else
                        {
                            return null;
                        }
                    }
                }
            }
            return value;
        }
    }
}
