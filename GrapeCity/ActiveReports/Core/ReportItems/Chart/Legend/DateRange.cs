using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Wraps <see cref="GrapeCity.DataVisualization.Chart.DateTimeRange"/>.
  /// </summary>
  internal class DateRange : ValueBase, IRangeValue, IStringifiable, IInterfaceQueryable
  {
    private readonly ScriptDate lowerBound;
    private readonly ScriptDate upperBound;
    private readonly IValueFormatter formatter;

    public IRangeValue value { get { return new DateRange(lowerBound, upperBound, null); } }

    /// <summary>
    /// [Readonly] The date time range lower bound.
    /// </summary>
    public ScriptDate lower
    {
      get
      {
        return lowerBound;
      }
    }
    /// <summary>
    /// [Readonly] The date time range upper bound.
    /// </summary>
    public ScriptDate upper
    {
      get
      {
        return upperBound;
      }
    }
    /// <summary>
    /// Initializes a new instance of the <see cref="DateRange"/> class.
    /// </summary>
    /// <param name="lower">
    /// The lower bound of the date time range.
    /// </param>
    /// <param name="upper">
    /// The upper bound of the date time range.
    /// </param>
    /// <param name="context">
    /// The context.
    /// </param>
    public DateRange(ScriptDate lower, ScriptDate upper, IValueFormatter context)
    {
      lowerBound = lower;
      upperBound = upper;
      formatter = context;
    }

    public override string _toString(string format = null, string culture = null)
    {
      if (formatter != null)
      {
        if (format == null)
          format = formatter.defaultFormat(GrapeCity.DataVisualization.Options.DataType.DateTime, EmbeddedArrays.GetInt(0) != 0);
        return formatter.format(format, DataValueConverter._fromDateOrNull(lowerBound), culture) + ResourceStrings.LookupString("", 58105) + formatter.format(format, DataValueConverter._fromDateOrNull(upperBound), culture);
      }
      else
        return (((object)lowerBound != null ? ConvertHelper.toString(lowerBound) : "") + ResourceStrings.LookupString("", 58105)) + ((((object)upperBound) != null) ? ConvertHelper.toString(upperBound) : "");
    }
  }
}
