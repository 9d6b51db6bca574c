/*
 * Reads a sort option from a JSON string that names an OrderType member. _canConvert checks the
 * element against the enum. _fromJson maps the name to its enum value and wraps it in a
 * SortOption2 that holds no raw JSON. The schema lists the enum's string values as the allowed
 * ones.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
  using GrapeCity.DataVisualization.Chart;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Util;
  using System.Collections.Generic;
  using System.Text.Json;
  
  /// <summary>
  /// Provides a converter that converts an object that implements the <see cref="SortOption"/> interface to/from JSON.
  /// </summary>
  /// <nodoc/>
  internal class OrderTypeConverter2 : AllowedValuesConverter<SortOption> {
    public OrderTypeConverter2(bool enabled, List<string> values = null, ErrorCode errorCode = ErrorCode.UnexpectedValue) : base(enabled, values, errorCode) {
    }
    
    /// <inheritdoc/>
    public override bool _canConvert(JsonElement element, IJsonConversionConfig config) {
      return ValidateEnumValue(typeof(OrderType), element, config);
    }
    
    /// <inheritdoc/>
    public override SortOption _fromJson(JsonElement element, IJsonConversionConfig config) {
      OrderType orderType = default;
      JsonElement? option = default;
      // A name that is not an OrderType member yields null here, and the method then returns null
      // instead of throwing.
      int? value = EnumHelper._toEnumValueOrNull(element, typeof(OrderType));
      if (value != null)
      {
        orderType = EnumHelper._enumValueToEnum<OrderType>((int)value, typeof(OrderType));
        option = null;
        // Only order is set, so the other sort settings keep the SortOption2 defaults.
        return new SortOption2(option, config._strictMode)
        {order = orderType};
      }
      return null;
    }
    
    /// <inheritdoc/>
    protected override IStringEnumSchema CreateSchemaDescription() {
      return new StringEnumSchema(EnumHelper._getEnumStringValues(typeof(OrderType)));
    }
  }
}
