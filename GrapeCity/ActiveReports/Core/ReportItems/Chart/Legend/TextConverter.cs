/*
 * Turns a JSON string into an OverlayLabel whose text is that string, set through the ILabelItem
 * interface. The label takes its strict mode from the conversion config.
 */
using System;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TextConverter 
  : PatternConverter<ILabelItem>
  {
    public TextConverter(bool a, string b = null, bool c = false)
    : base(a, b, c)
    {
    }

    public override ILabelItem _fromJson(System.Text.Json.JsonElement a, IJsonConversionConfig b)
    {
      OverlayLabel obj1 = new OverlayLabel(new System.Nullable<System.Text.Json.JsonElement>(), b._strictMode);
      string str = JsonElementReader.GetStringValue(a);
      ((ILabelItem) obj1).text = str;
      return obj1;
    }
  }
}
