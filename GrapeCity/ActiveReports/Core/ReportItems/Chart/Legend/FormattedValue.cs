using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Wraps <see cref="GrapeCity.DataVisualization.Chart.DateTimeValue"/>.
  /// </summary>
  internal class FormattedValue : ValueBase, IQuantityValue, IStringifiable, IInterfaceQueryable
  {
    private readonly ChartValue rawValue;
    private readonly IValueFormatter formatter;

    /// <summary>
    /// [Readonly] The date time value.
    /// </summary>
    public ChartValue value { get { return rawValue; } }
    /// <summary>
    /// Initializes a new instance of the <see cref="FormattedValue"/> class.
    /// </summary>
    /// <param name="value">
    /// The date time value.
    /// </param>
    /// <param name="context">
    /// The context.
    /// </param>
    public FormattedValue(ChartValue value, IValueFormatter context)
    {
      rawValue = value;
      formatter = context;
    }

    public override string _toString(string format = null, string culture = null)
    {
      if ((formatter != null) && (format == null))
      {
        if (ValueConverter2.IsMarkerType(rawValue))
          format = formatter.defaultFormat(GrapeCity.DataVisualization.Options.DataType.Integer, EmbeddedArrays.GetInt(0) != 0);
        else if (ValueConverter2.IsDateValue(rawValue))
          format = formatter.defaultFormat(GrapeCity.DataVisualization.Options.DataType.DateTime, EmbeddedArrays.GetInt(0) != 0);
      }
      return (formatter != null) ? formatter.format(format, rawValue, culture) : (((object)rawValue) != null) ? rawValue.toString() : "";
    }
  }
}
