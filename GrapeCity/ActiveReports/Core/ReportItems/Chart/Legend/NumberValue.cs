using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Wraps a number value.
  /// </summary>
  internal class NumberValue : ValueBase, IValueHolder2, IStringifiable, IInterfaceQueryable
  {
    private readonly System.Nullable<double> numberValue;

    /// <summary>
    /// [Readonly] The number value.
    /// </summary>
    public System.Nullable<double> value { get { return numberValue; } }

    /// <summary>
    /// Initializes a new instance of the <see cref="NumberValue"/> class.
    /// </summary>
    /// <param name="value">
    /// The number value.
    /// </param>
    public NumberValue(System.Nullable<double> value)
    {
      numberValue = value;
    }

    public override string _toString(string format = null, string culture = null)
    {
      return NumberExtensions.toString(numberValue);
    }
  }
}
