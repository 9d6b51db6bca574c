/*
 * Converts a JSON value into a gradient angle in degrees. It accepts either a GradientSideOrCorner
 * name, which GradientAngleConverter maps to its angle, or a numeric string, and the base pattern
 * describes the "<digits>deg" form.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Interaction.Data;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.QueryObjects;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class GradientAngleConverter2 
  : PatternConverter<double>
  {
    public GradientAngleConverter2(bool a)
    : base(a, "^(\\d+)deg$", false)
    {
    }

    public override double _fromJson(System.Text.Json.JsonElement a, IJsonConversionConfig b)
    {
      int? enumValueOrNull = EnumHelper._toEnumValueOrNull(a, typeof (GradientSideOrCorner));
      // A side or corner name takes priority, so the string is read as a number only when it names
      // no enum value.
      if (enumValueOrNull.HasValue)
        return GradientAngleConverter._toAngleFromGradientSideOrCorner(EnumHelper._enumValueToEnum<GradientSideOrCorner>(enumValueOrNull.Value, typeof (GradientSideOrCorner)));
      double degreeAngle = NumberUtil.parseFloat(JsonElementReader.GetStringValue(a));
      // A string that parses to NaN raises ChartException2 with the original element attached,
      // instead of returning an angle.
      return !NumberUtil.isNaN(degreeAngle) ? degreeAngle : throw new ChartException2((ErrorCode) EmbeddedArrays.GetInt(24), new object[1] { a });
    }
  }
}
