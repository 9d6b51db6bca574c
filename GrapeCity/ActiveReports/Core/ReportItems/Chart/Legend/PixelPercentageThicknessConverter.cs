/*
 * Variant of ThicknessConverter whose pattern lets each of up to four comma-separated values end
 * in "px" or "%". Each part is parsed through the pixel-or-percentage factory, and the sides are
 * stored in a PixelPercentageThickness.
 */
using System;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class PixelPercentageThicknessConverter 
  : ThicknessConverter
  {
    public PixelPercentageThicknessConverter(bool a)
    : base(a, "^\\s*((\\d+(\\.\\d+)?([eE][-+]?\\d+)?|(\\.\\d+)([eE][-+]?\\d+)?)(px|%)?)?(\\s*,(\\s*(\\d+(\\.\\d+)?([eE][-+]?\\d+)?|(\\.\\d+)([eE][-+]?\\d+)?)(px|%)?)?){0,3}\\s*$") {
    }

    protected override ValueOption ParseValueOption(string a)
    {
      // Passes no source element, 0 and 1 as the numeric arguments, and the flags true and false
      // to the factory.
      return ValueOptionFactory._parseStringPixelPercentageValueOption(a, new System.Nullable<System.Text.Json.JsonElement>(), new double?(0.0), new double?(1.0), true, false);
    }

    protected override PaddingOption CreateThickness(IJsonConversionConfig a)
    {
      return new PixelPercentageThickness(new System.Nullable<System.Text.Json.JsonElement>(), a._strictMode);
    }
  }
}
