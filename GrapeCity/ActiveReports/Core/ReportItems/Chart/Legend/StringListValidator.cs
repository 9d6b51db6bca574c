using System.Collections.Generic;
using System.Linq;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Cleans and checks a list of strings in a fixed order: remove null entries, map empty to null
    /// or null to empty, enforce an exact count, then drop empty strings. Each step sees the output
    /// of the previous one. Rejections are reported through ThrowValidationError with an error code
    /// read from EmbeddedArrays.
    /// </summary>
    internal class StringListValidator : ValidatorBase<System.Collections.Generic.List<string>>
    {
        private readonly bool emptyAsNull;
        private readonly bool nullAsEmpty;
        private readonly bool removeNulls;
        private readonly bool allowEmptyStrings;
        private readonly double? length;
        public StringListValidator(bool required, bool emptyAsNull = false, bool nullAsEmpty = false, bool removeNulls = true, bool allowEmptyStrings = true, double? length = null) : base(required)
        {
            this.emptyAsNull = emptyAsNull;
            this.nullAsEmpty = nullAsEmpty;
            this.removeNulls = removeNulls;
            this.allowEmptyStrings = allowEmptyStrings;
            this.length = length;
        }
        /// <summary>
        /// For example, with the default removeNulls and emptyAsNull set, [null] is filtered to []
        /// and then becomes null. Because emptyAsNull is tested first, setting both flags sends an
        /// empty list to null, and a null input becomes an empty list.
        /// </summary>
        public override List<string> validate(List<string> value, string path, object obj)
        {
            var result = value;
            if (removeNulls)
            {
                if (result != null && result.Count > 0)
                {
                    // Where creates a new list, so removing nulls does not change the caller's
                    // list.
                    result = result.Where(it => it != null).ToList();
                }
            }
            if (emptyAsNull && result != null && result.Count == 0)
            {
                result = null;
            }
            else if (nullAsEmpty && result == null)
            {
                result = new List<string>();
            }

            if (length != null)
            {
                if (result != null)
                {
                    // The count check runs before empty strings are removed. For example, with
                    // length 2, the list ["a", ""] passes here and is then reduced to ["a"] when
                    // allowEmptyStrings is false.
                    if (result.Count != length)
                    {
                        ThrowValidationError(result, path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                        return null;
                    }
                }
            }
            if (!allowEmptyStrings)
            {
                if (result != null)
                {
                    if (result.Count > 0)
                    {
                        // The loop walks backwards so that splicing out index i does not shift the
                        // indices still to be visited.
                        for (var i = result.Count - 1; i >= 0; i--)
                        {
                            if (result[i] == "")
                            {
                                ThrowValidationError(result[i], path, obj, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(16));
                                ArrayExtensions.splice(result, i, 1);
                            }
                        }
                    }
                }

            }
            return result;
        }
    }
}
