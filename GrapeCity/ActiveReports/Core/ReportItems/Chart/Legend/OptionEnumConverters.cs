/*
 * Typed wrappers hand each enum conversion to EnumHelper and pass the enum's Type along with the
 * value. One method reads a nullable FontWeight from a JsonElement. The others turn Aggregate,
 * ValueOptionType, GradientPositionKeyword, DetailLevel and FontWeight values into strings.
 */
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OptionEnumConverters
    {
        public static FontWeight? _toFontWeightFromJsonElement(JsonElement element)
        {
            return EnumHelper._toEnumValueOrNullFromJsonElement<FontWeight>(element, typeof(FontWeight));
        }

        public static string _toStringFromAggregate(Aggregate value)
        {
            // Every string converter here is a single EnumHelper call and differs only in the enum
            // type it passes.
            return EnumHelper._toEnumStringFromEnumValue(value, typeof(Aggregate));
        }
        public static string _toStringFromValueOptionType(ValueOptionType value)
        {
            return EnumHelper._toEnumStringFromEnumValue(value, typeof(ValueOptionType));
        }
        public static string _toStringFromGradientPositionKeyword(GradientPositionKeyword value)
        {
            return EnumHelper._toEnumStringFromEnumValue(value, typeof(GradientPositionKeyword));
        }
        public static string _toStringFromDetailLevel(DetailLevel value)
        {
            return EnumHelper._toEnumStringFromEnumValue(value, typeof(DetailLevel));
        }

        public static string _toStringFromFontWeight(FontWeight value)
        {
            return EnumHelper._toEnumStringFromEnumValue(value, typeof(FontWeight));
        }

    }
}
