/*
 * Validates a non-nullable double by delegating to a NullableDoubleValidator configured with
 * inclusive bounds. Any null result from that validator becomes a ChartErrorException, so callers
 * always receive either a value or an exception. The JSON schema description is taken from the
 * same inner validator.
 */
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DoubleValidator : ValidatorBase<double>, ISchemaDescribable
    {
        private NullableDoubleValidator validator;
        public DoubleValidator(bool required, double? minValue = null, double? maxValue = null, bool clampToRange = false, bool integerOnly = false) : base(required)
        {
            validator = new NullableDoubleValidator(required, minValue, maxValue, clampToRange, integerOnly, false, false);
        }
        /// <summary>
        /// Any outcome that the inner validator turns into null, such as out of range without
        /// clamping, a non-integer when integerOnly is set, or NaN, surfaces here as an exception
        /// instead.
        /// </summary>
        public override double validate(double value, string path, object obj)
        {
            var result = validator.validate(value, path, obj);
            if (result == null)
            {
                throw new ChartErrorException((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(34));
            }
            return result.Value;
        }
        public JsonSchemaDescription _getJsonSchemaDescription()
        {
            return validator._getJsonSchemaDescription();
        }
    }
}
