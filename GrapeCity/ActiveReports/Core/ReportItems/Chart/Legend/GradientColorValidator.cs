/*
 * Validates a legend color option. Solid fills are accepted unchanged, and a linear gradient is
 * reduced to a single color taken from its first stop. Any other option kind raises a validation
 * error through the base class. A gradient raises one only when the parent's strict mode is true.
 */
using System;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Text.Json;

    internal class GradientColorValidator
        : ValidatorBase<IColorOption>
    {
        /// <summary>
        /// The flag is passed to ValidatorBase unchanged; its meaning is set there.
        /// </summary>
        public GradientColorValidator(bool a = true)
            : base(a)
        {

        }
        public override IColorOption validate(IColorOption option, string path, object parent)
        {
            JsonElement? result = null;
            if (option == null)
            {
                return null;
            }
            if (!(option is IColorFill))
            {
                if (option is LinearGradientOption)
                {
                    // Strict mode has three states: null and false let the gradient be converted
                    // directly, while true reports the error before any conversion.
                    bool? error = this.GetStrictMode(parent);
                    if (error != null)
                    {
                        if (error.Value)
                        {
                            this.ThrowValidationError<JsonElement>(JsonHelper.SerializeToJsonElement(option), path, parent, (ErrorCode)EmbeddedArrays.GetInt(16), Array.Empty<object>());
                        }
                    }
                    var gradient = option as LinearGradientOption;

                    if (gradient.colorStops != null)
                    {
                        if (gradient.colorStops.Count > 0)
                        {
                            // The result carries the strict-mode flag and only the first stop's
                            // color, so later stops are dropped; for example, stops red then blue
                            // yield red.
                            return new ColorValue2(result, error, null)
                            {
                                color = ArrayExtensions.Get(gradient.colorStops, 0).color
                            };
                        }
                    }
                    // A gradient with a null or empty stop list produces no color rather than an
                    // error.
                    return null;
                }
                this.ThrowValidationError<JsonElement>(JsonHelper.SerializeToJsonElement(option), path, parent, (ErrorCode)EmbeddedArrays.GetInt(16), Array.Empty<object>());
                return null;
            }
            return option;
        }
    }
}
