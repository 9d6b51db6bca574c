/*
 * Converts a gradient direction into a number. A named side-or-corner value is mapped to an angle
 * through a fixed table, and any other node is read as a plain number. The static mapping can also
 * be called on its own.
 */
using GrapeCity.ActiveReports.UI;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Options;
using GrapeCity.DataVisualization.Json;
using GrapeCity.DataVisualization.TypeConverter;
using GrapeCity.DataVisualization.Chart.TypeConverter;
using GrapeCity.DataVisualization.Options;
using System.Text.Json;
using System.Text.Json.Serialization;
using GrapeCity.DataVisualization.JsonSchemaDescription;



namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class GradientAngleConverter : ConverterBase<double>
	{
    public GradientAngleConverter(bool strict) : base(strict)
      {
      }

    public override double _fromJson(JsonElement node, IJsonConversionConfig context)
      {
        // The enum name is tried first; the node is taken as a numeric angle only when that lookup
        // fails.
        var temp = EnumHelper._toEnumValueOrNull(node, typeof(GrapeCity.DataVisualization.Options.GradientSideOrCorner));
        if (temp != null) return _toAngleFromGradientSideOrCorner(EnumHelper._enumValueToEnum<GrapeCity.DataVisualization.Options.GradientSideOrCorner>(temp.Value, typeof(GrapeCity.DataVisualization.Options.GradientSideOrCorner)));
        return JsonElementReader.GetNumber(node);
      }

    /// <summary>
    /// The enum's integer value is shifted down by an offset from EmbeddedArrays, so eight
    /// consecutive members land on cases 0 through 7. Each case returns its own table entry; for
    /// example, a member equal to the offset plus 2 returns GetDouble(18).
    /// </summary>
    public static double _toAngleFromGradientSideOrCorner(GrapeCity.DataVisualization.Options.GradientSideOrCorner value)
      {
        switch ((int)value - EmbeddedArrays.GetInt(25)) {
          case 0: {
            return EmbeddedArrays.GetDouble(16);
          }
          case 1: {
            return EmbeddedArrays.GetDouble(17);
          }
          case 2: {
            return EmbeddedArrays.GetDouble(18);
          }
          case 3: {
            return EmbeddedArrays.GetDouble(19);
          }
          case 4: {
            return EmbeddedArrays.GetDouble(20);
          }
          case 5: {
            return EmbeddedArrays.GetDouble(21);
          }
          case 6: {
            return EmbeddedArrays.GetDouble(22);
          }
          case 7: {
            return EmbeddedArrays.GetDouble(23);
          }
        }
        // Values outside those eight positions fall through to the table's entry at index 0
        // instead of raising an error.
        return EmbeddedArrays.GetDouble(0);
      }
	}
}
