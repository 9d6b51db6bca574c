/*
 * Checks a ValueOption against configured bounds and returns the same option, a new replacement
 * option, or null. Percentage values are compared with the optional minimum and maximum. A value
 * outside them is passed to ValidateRange and replaced by a new percentage option at the bound it
 * crossed. Pixel values ignore minimum and maximum and are compared only with
 * EmbeddedArrays.GetDouble(0). They are raised to it, or dropped when excludeZeroPixel is set. Any
 * other value type goes to ValidateRange and yields null.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Attributes;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.Style;
using GrapeCity.DataVisualization.Chart.Style.Fills;
using GrapeCity.DataVisualization.Chart.Native;
using GrapeCity.DataVisualization.Chart.Options.Formatters;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class BoundedValueValidator : ValidatorBase<ValueOption>
  {
    /// <summary>
    /// Lower bound for percentage values only; null means no lower check.
    /// </summary>
    private readonly double? minimum;

    private readonly double? maximum;

    private readonly bool exclusiveMinimum;

    private readonly bool exclusiveMaximum;

    /// <summary>
    /// When set, pixel values that are not above the threshold are rejected with null instead of
    /// being raised to it.
    /// </summary>
    private readonly bool excludeZeroPixel;


    public BoundedValueValidator(bool strict, double? minimum = null, double? maximum = null, bool exclusiveMinimum = false, bool exclusiveMaximum = false, bool
    excludeZeroPixel = false) : base(strict)
    {
      this.minimum = minimum;
      this.maximum = maximum;
      this.exclusiveMinimum = exclusiveMinimum;
      this.exclusiveMaximum = exclusiveMaximum;
      this.excludeZeroPixel = excludeZeroPixel;
    }


    public override ValueOption validate(ValueOption option, string name, object owner)
    {
      if (option == null)
      {
        return (ValueOption)null;
      }

      if (option.Type == GrapeCity.DataVisualization.Options.PositionValueType.percentage)
      {
        if (minimum.HasValue)
        {
          bool belowMinimum;
          if (exclusiveMinimum)
          {
            belowMinimum = (option.value <= minimum.Value ? 0 : 1) == EmbeddedArrays.GetInt(0);
          }
          else
          {
            // Inclusive check: with minimum 10, a value of 10 passes, while 9 is replaced by a new
            // percentage option with value 10.
            belowMinimum = minimum.Value > option.value;
          }

          if (belowMinimum)
          {
            this.ValidateRange(option, EmbeddedArrays.GetInt(1) != 0, name, owner, minimum, maximum, exclusiveMinimum, exclusiveMaximum);
            return ValueOptionFactory._percentageValueOption(minimum.Value, (JsonElement?)null);
          }
        }

        // Reached only when the minimum check kept the option, so a value is clamped to at most
        // one bound.
        if (maximum.HasValue)
        {
          bool aboveMaximum;
          if (exclusiveMaximum)
          {
            aboveMaximum = (option.value >= maximum.Value ? 0 : 1) == EmbeddedArrays.GetInt(0);
          }
          else
          {
            aboveMaximum = maximum.Value < option.value;
          }

          if (aboveMaximum)
          {
            this.ValidateRange(option, EmbeddedArrays.GetInt(1) != 0, name, owner, minimum, maximum, exclusiveMinimum, exclusiveMaximum);
            return ValueOptionFactory._percentageValueOption(maximum.Value, (JsonElement?)null);
          }
        }

        // An in-range percentage returns the original instance, not a new option.
        return option;
      }

      if (option.Type == GrapeCity.DataVisualization.Options.PositionValueType.pixel)
      {
        if (excludeZeroPixel)
        {
          if (option.value > EmbeddedArrays.GetDouble(0))
          {
            return option;
          }

          this.ValidateRange(option, EmbeddedArrays.GetInt(1) != 0, name, owner, new double?(EmbeddedArrays.GetDouble(0)), (double?)null, EmbeddedArrays.GetInt(1) != 0, EmbeddedArrays.GetInt(0) != 0);
          return (ValueOption)null;
        }

        // Without excludeZeroPixel, a value equal to the threshold is accepted, and a lower value
        // becomes a new pixel option at the threshold.
        if (option.value >= EmbeddedArrays.GetDouble(0))
        {
          return option;
        }

        this.ValidateRange(option, EmbeddedArrays.GetInt(1) != 0, name, owner, new double?(EmbeddedArrays.GetDouble(0)), (double?)null, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0);
        return ValueOptionFactory._pixelValueOption(EmbeddedArrays.GetDouble(0), (JsonElement?)null);
      }

      // Any type other than percentage or pixel ends here and is rejected with null.
      this.ValidateRange(option, EmbeddedArrays.GetInt(0) != 0, name, owner, (double?)null, (double?)null, EmbeddedArrays.GetInt(0) != 0, EmbeddedArrays.GetInt(0) != 0);
      return (ValueOption)null;
    }
  }
}
