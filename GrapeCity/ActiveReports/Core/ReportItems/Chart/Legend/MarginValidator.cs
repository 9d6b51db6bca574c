/*
 * Validates the four sides of a MarginOption in place. IsInRange checks each side against the
 * bounds GetDouble(0) and GetDouble(1), and a failing side falls back to the lower bound. Left
 * with right and top with bottom are then judged as pairs. If either the raw pair or the checked
 * pair sums above the upper bound, an error naming both raw values is raised and both sides are
 * reset to the lower bound. Otherwise the checked values are written back, and the same object is
 * returned.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MarginValidator : ValidatorBase<MarginOption>
    {
        public MarginValidator(bool strict = true) : base(strict)
        {
        }
        public override MarginOption validate(MarginOption value, string propertyName, object target)
        {
            if (value == null)
            {
                return null;
            }
            // value.option() is handed to every check so IsInRange can report a side that came
            // from a JSON string as that string.
            double left = IsInRange(value.Left, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(1), propertyName, target, value.option()) ? value.Left : EmbeddedArrays.GetDouble(0);
            double right = IsInRange(value.right, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(1), propertyName, target, value.option()) ? value.right : EmbeddedArrays.GetDouble(0);
            double top = IsInRange(value.Top, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(1), propertyName, target, value.option()) ? value.Top : EmbeddedArrays.GetDouble(0);
            double bottom = IsInRange(value.bottom, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(1), propertyName, target, value.option()) ? value.bottom : EmbeddedArrays.GetDouble(0);
            // Testing the raw sum as well as the checked one matters when a side was replaced. If
            // Left is NaN, the raw sum is NaN and the comparison is false, so only the checked
            // sum, using the lower bound for Left, decides.
            if (value.Left + value.right > EmbeddedArrays.GetDouble(1) || left + right > EmbeddedArrays.GetDouble(1))
            {
                // The error value joins the raw numbers with a resource separator, so the message
                // shows what was supplied rather than the fallbacks.
                string pair = value.Left.ToString() + ResourceStrings.LookupString("", 57376) + value.right.ToString();
                this.ThrowValidationError<string>(pair, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
                value.Left = EmbeddedArrays.GetDouble(0);
                value.right = EmbeddedArrays.GetDouble(0);
            }
            else
            {
                value.Left = left;
                value.right = right;
            }
            // Top and bottom follow the same pair rule independently, so one pair can be reset
            // while the other keeps its checked values.
            if (value.Top + value.bottom > EmbeddedArrays.GetDouble(1) || top + bottom > EmbeddedArrays.GetDouble(1))
            {
                string pair = value.Top.ToString() + ResourceStrings.LookupString("", 57376) + value.bottom.ToString();
                this.ThrowValidationError<string>(pair, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
                value.Top = EmbeddedArrays.GetDouble(0);
                value.bottom = EmbeddedArrays.GetDouble(0);
            }
            else
            {
                value.Top = top;
                value.bottom = bottom;
            }
            return value;
        }
        /// <summary>
        /// Returns whether value lies within min and max, both inclusive. NaN, below-min and
        /// above-max each raise their own error code, the last two with min or max as the single
        /// argument. When the source option is a JSON string, the range error carries that element
        /// instead and has no argument.
        /// </summary>
        private bool IsInRange(double value, double min, double max, string propertyName, object target, JsonElement? option)
        {
            // NaN is tested first because every comparison with NaN is false, so it would
            // otherwise pass both range checks.
            if (NumberUtil.isNaN(value))
            {
                object[] args = new object[EmbeddedArrays.GetInt(1)];
                args[EmbeddedArrays.GetInt(0)] = value;
                this.ThrowValidationError<double>(value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(17), args);
                return EmbeddedArrays.GetInt(0) != 0;
            }
            if (value < min)
            {
                if (option.HasValue && JsonElementReader.IsString(option.Value))
                {
                    this.ThrowValidationError<JsonElement>(option.Value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
                }
                else
                {
                    object[] args = new object[EmbeddedArrays.GetInt(1)];
                    args[EmbeddedArrays.GetInt(0)] = min;
                    this.ThrowValidationError<double>(value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(57), args);
                }
                // After any error the side counts as invalid, and the caller substitutes the lower
                // bound for it.
                return EmbeddedArrays.GetInt(0) != 0;
            }
            if (value > max)
            {
                if (option.HasValue && JsonElementReader.IsString(option.Value))
                {
                    this.ThrowValidationError<JsonElement>(option.Value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(16));
                }
                else
                {
                    object[] args = new object[EmbeddedArrays.GetInt(1)];
                    args[EmbeddedArrays.GetInt(0)] = max;
                    this.ThrowValidationError<double>(value, propertyName, target, (ErrorCode)EmbeddedArrays.GetInt(31), args);
                }
                return EmbeddedArrays.GetInt(0) != 0;
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }
    }
}
