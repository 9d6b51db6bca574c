/*
 * Accepts only pixel ValueOptions. Values at or above EmbeddedArrays.GetDouble(0) are kept
 * unchanged. Lower values are passed to ValidateRange and raised to that threshold as a new pixel
 * option. Every other value type, percentage included, is passed to ValidateRange and returns
 * null.
 */
using System;
using System.Text.Json;
using GrapeCity.DataVisualization.Attributes;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.Options.Formatters;
using GrapeCity.DataVisualization.Chart.Native;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class NonNegativeValueValidator : ValidatorBase<ValueOption>
  {
    /// <summary>
    /// Strict defaults to true here, while BoundedValueValidator requires it as an argument.
    /// </summary>
    public NonNegativeValueValidator(bool strict = true) : base(strict)
    {
    }


    public override ValueOption validate(ValueOption option, string name, object owner)
    {
      if (option == null)
      {
        return (ValueOption)null;
      }

      if (option.Type == GrapeCity.DataVisualization.Options.PositionValueType.pixel)
      {
        if (option.value >= EmbeddedArrays.GetDouble(0))
        {
          return option;
        }

        this.ValidateRange(option, (EmbeddedArrays.GetInt(1) != 0), name, owner, new double?(EmbeddedArrays.GetDouble(0)), (double?)null, (EmbeddedArrays.GetInt(0) != 0), EmbeddedArrays.GetInt(0) != 0);
        return ValueOptionFactory._pixelValueOption(EmbeddedArrays.GetDouble(0), (JsonElement?)null);
      }

      // Non-pixel options, such as percentages, are never accepted by this validator.
      this.ValidateRange(option, (EmbeddedArrays.GetInt(0) != 0), name, owner, (double?)null, (double?)null, (EmbeddedArrays.GetInt(0) != 0), EmbeddedArrays.GetInt(0) != 0);
      return (ValueOption)null;
    }
  }
}
