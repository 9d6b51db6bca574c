/*
 * Wraps any JSON string, unchanged, as the value of a NamedValueOption. The result is returned as
 * an IValueFormat and takes its strict mode from the conversion config.
 */
using System;
using System.Runtime.Versioning;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StringOptionConverter 
  : PatternConverter<IValueFormat>
  {
    public StringOptionConverter(bool a, string b = null, bool c = false)
    : base(a, b, c)
    {
    }

    public override IValueFormat _fromJson(
      System.Text.Json.JsonElement a,
      IJsonConversionConfig b)
    {
      return new NamedValueOption(new System.Nullable<System.Text.Json.JsonElement>(), b._strictMode)
      {
        value = JsonElementReader.GetStringValue(a)
      };
    }
  }
}
