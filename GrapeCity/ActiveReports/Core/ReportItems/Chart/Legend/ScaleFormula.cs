/*
 * Gives every usable point the same band width, derived from the spread of the whole series and
 * multiplied by the factor set through scale. The series is filtered and reduced to a mean and a
 * sum of squared deviations; the resulting width is then paired with the mean as each result's
 * join.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ScaleFormula : IVariabilityCalculator
  {
    private double scaleFactor;

    public ScaleFormula() => this.scaleFactor = EmbeddedArrays.GetDouble(1);

    public bool _replaceJoin() => EmbeddedArrays.GetInt(1) != 0;

    public double? scale
    {
      set
      {
        double? valueOrDefault = value.GetValueOrDefault();
        double d = EmbeddedArrays.GetDouble(0);
        // A null value keeps the current factor; a value below the embedded bound throws.
        if (valueOrDefault < d & value.HasValue)
          throw new ChartErrorException((ErrorCode) EmbeddedArrays.GetInt(35), new object[1]
          {
            (object) value
          });
        if (value.HasValue)
          this.scaleFactor = (double) value.Value;
      }
    }

    public List<IVariabilityResult> _calculate(List<double?> data)
    {
      List<double?> data1 = ArrayExtensions.filter<double?>(data, (Func<double?, bool>) (a =>
      {
        double? nullable = a;
        double? num = nullable.HasValue ? new double?(double.IsNaN(nullable.GetValueOrDefault()) ? 1.0 : 0.0) : new double?();
        // Keeps non-null entries whose NaN flag (1 for NaN, 0 otherwise) equals the embedded
        // constant.
        return (double) (int) num.GetValueOrDefault() == (double) EmbeddedArrays.GetInt(0) && num.HasValue;
      }));
      if (data1 != null && data1.Count > EmbeddedArrays.GetInt(1))
      {
        int count = data1.Count;
        double mean = ArrayExtensions.reduce<double?>(data1, (Func<double?, double?, double?>) ((b, c) => b + c), new double?(EmbeddedArrays.GetDouble(0))).Value / (double) count;
        // For 2, 4 and 6 the mean is 4, and this sum is 4 + 0 + 4 = 8.
        double? sum = ArrayExtensions.reduce<double?>(data1, (Func<double?, double?, double?>) ((b, c) =>
        {
          double? deviation = c - mean;
          return b + deviation * deviation;
        }), new double?(EmbeddedArrays.GetDouble(0)));
        // The width is the square root of that sum divided by the count less an embedded constant,
        // then multiplied by the factor; the count test above keeps that divisor above zero.
        double num1 = MathHelper.sqrt(new double?(sum.Value / (double) (count - EmbeddedArrays.GetInt(1)))) * this.scaleFactor;
        List<IVariabilityResult> source = new List<IVariabilityResult>();
        // Loops over the unfiltered data so the results line up with the input; null or NaN items
        // get _illegal.
        foreach (double? nullable in data)
        {
          if (nullable.HasValue && !double.IsNaN(nullable.Value))
            ArrayExtensions.Append<IVariabilityResult>(source, new IVariabilityResult[1]
            {
              FormulaResult.From(new double?(num1), new double?(num1), mean)
            });
          else
            ArrayExtensions.Append<IVariabilityResult>(source, new IVariabilityResult[1]
            {
              FormulaResult._illegal()
            });
        }
        return source;
      }
      return null;
    }
  }
}
