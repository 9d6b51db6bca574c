/*
 * Copies a ValueOption. Sources that implement ICloneable<ValueOption> clone themselves. Others
 * are rebuilt as a ValueOption2 that carries their strict mode, option, value and Type. A shared
 * static instance is exposed for callers.
 */
using System;
using System.Numerics;
using System.Text.Json;
using GrapeCity.DataVisualization.Attributes;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Chart.Options.Formatters;
using GrapeCity.DataVisualization.Chart.Native;
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ValueOptionCloner : ICloner<ValueOption>
  {
    public static readonly ValueOptionCloner _valueOptionCloneMarker = new ValueOptionCloner();


    public ValueOption _cloneOf(ValueOption source)
    {
      if (source is ICloneable<ValueOption>)
      {
        return ((ICloneable<ValueOption>)source).clone();
      }

      // Strict mode stays null when the source does not implement IStrictModeOption.
      bool? strictMode;
      if (source is IStrictModeOption)
      {
        strictMode = ((IStrictModeOption)source)._strictMode;
      }
      else
      {
        strictMode = (bool?)null;
      }

      // The new option starts without a JSON element; only the properties set below come from the
      // source.
      ValueOption2 clone = new ValueOption2((JsonElement?)null, strictMode);
      clone._setOption(source.option());
      clone.value = source.value;
      clone.Type = source.Type;
      return clone;
    }
  }
}
