using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Wraps <see cref="GrapeCity.DataVisualization.Chart.NumberRange"/>.
  /// </summary>
  internal class NumberRange : ValueBase, IDistanceRange, IStringifiable, IInterfaceQueryable
  {
    private readonly System.Nullable<double> lowerBound;
    private readonly System.Nullable<double> upperBound;
    private readonly double distanceValue;
    private readonly IValueFormatter formatter;

    /// <summary>
    /// [Readonly] The number.
    /// </summary>
    public IDistanceRange value { get { return new NumberRange(lowerBound, upperBound, null); } }

    /// <summary>
    /// [Readonly] The number range lower bound.
    /// </summary>
    public System.Nullable<double> lower
    {
      get
      {
        return lowerBound;
      }
    }
    /// <summary>
    /// [Readonly] The number range upper bound.
    /// </summary>
    public System.Nullable<double> upper
    {
      get
      {
        return upperBound;
      }
    }
    /// <summary>
    /// [Readonly] The distance between lower and upper.
    /// </summary>
    public double distance
    {
      get
      {
        return distanceValue;
      }
    }
    /// <summary>
    /// Initializes a new instance of the <see cref="NumberRange"/> class.
    /// </summary>
    /// <param name="lower">
    /// The lower bound of the number range.
    /// </param>
    /// <param name="upper">
    /// The upper bound of the number range.
    /// </param>
    /// <param name="context">
    /// The context.
    /// </param>
    public NumberRange(System.Nullable<double> lower, System.Nullable<double> upper, IValueFormatter context)
    {
      lowerBound = lower;
      upperBound = upper;
      double lowerValue = (!lower.HasValue) ? EmbeddedArrays.GetDouble(0) : lower.Value;
      double upperValue = !upper.HasValue ? EmbeddedArrays.GetDouble(0) : upper.Value;
      double difference = upperValue - lowerValue;
      double rangeDistance = difference;
      distanceValue = rangeDistance;
      formatter = context;
    }

    public override string _toString(string format = null, string culture = null)
    {
      if (formatter != null)
      {
        if (format == null)
          format = formatter.defaultFormat(GrapeCity.DataVisualization.Options.DataType.Integer, EmbeddedArrays.GetInt(0) != 0);
        return formatter.format(format, DataValueConverter._fromNumberOrNull(lowerBound), culture) + ResourceStrings.LookupString("", 59049) + formatter.format(format, DataValueConverter._fromNumberOrNull(upperBound), culture);
      }
      else
        return (((object)lowerBound != null ? NumberExtensions.toString(lowerBound) : "") + ResourceStrings.LookupString("", 59049)) + ((((object)upperBound) != null) ? NumberExtensions.toString(upperBound) : "");
    }
  }
}
