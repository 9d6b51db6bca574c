/*
 * Computes one width for the whole series, the spread of the filtered values divided by the square
 * root of their count, and places that band around each usable point's own value. The filtering,
 * mean and sum of squared deviations follow the same steps as ScaleFormula.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StdDevFormula : IVariabilityCalculator
  {
    public bool _replaceJoin() => EmbeddedArrays.GetInt(0) != 0;

    public List<IVariabilityResult> _calculate(List<double?> data)
    {
      List<double?> data1 = ArrayExtensions.filter<double?>(data, (Func<double?, bool>) (a =>
      {
        double? nullable = a;
        double? num = nullable.HasValue ? new double?(double.IsNaN(nullable.GetValueOrDefault()) ? 1.0 : 0.0) : new double?();
        return (double) (int) num.GetValueOrDefault() == (double) EmbeddedArrays.GetInt(0) && num.HasValue;
      }));
      // Null filtered data or too few values gives null; the test also keeps the count less the
      // embedded constant above zero.
      if (data1 != null && data1.Count > EmbeddedArrays.GetInt(1))
      {
        int count = data1.Count;
        double mean = ArrayExtensions.reduce<double?>(data1, (Func<double?, double?, double?>) ((b, c) => b + c), new double?(EmbeddedArrays.GetDouble(0))).Value / (double) count;
        double? sum = ArrayExtensions.reduce<double?>(data1, (Func<double?, double?, double?>) ((b, c) =>
        {
          double? deviation = c - mean;
          return b + deviation * deviation;
        }), new double?(EmbeddedArrays.GetDouble(0)));
        // For 2, 4 and 6 the squared deviations sum to 8, so the width is the square root of 8
        // over (3 less the embedded constant), divided by the square root of 3.
        double num1 = MathHelper.sqrt(new double?(sum.Value / (double) (count - EmbeddedArrays.GetInt(1)))) / MathHelper.sqrt((double) count);
        List<IVariabilityResult> source = new List<IVariabilityResult>();
        foreach (double? nullable in data)
        {
          // Unlike ScaleFormula, the join is the item's own value rather than the mean.
          if (nullable.HasValue && !double.IsNaN(nullable.Value))
            ArrayExtensions.Append<IVariabilityResult>(source, new IVariabilityResult[1]
            {
              FormulaResult.From(new double?(num1), new double?(num1), (double) nullable.Value)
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
