using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Wraps a number value with its previous value.
  /// </summary>
  internal class NumberWithPrevious : NumberValue, IPreviousValue, IValueHolder2, IStringifiable, IInterfaceQueryable
  {
    private readonly System.Nullable<double> previousValue;

    /// <summary>
    /// [Readonly] The number value.
    /// </summary>
    public System.Nullable<double> previous
    {
      get
      {
        return previousValue;
      }
    }
    /// <summary>
    /// Initializes a new instance of the <see cref="NumberWithPrevious"/> class.
    /// </summary>
    /// <param name="value">
    /// The number value.
    /// </param>
    /// <param name="previous">
    /// The previous number value.
    /// </param>
    public NumberWithPrevious(System.Nullable<double> value, System.Nullable<double> previous)
    : base(value)
    {
      previousValue = previous;
    }
  }
}
