/*
 * Builds a band for each point as a fixed multiple of that point's own value, with the multiple
 * set through percent. _calculate keeps the input's length and order, so result i belongs to data
 * item i.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class PercentFormula : IVariabilityCalculator
  {
    private double percentage;

    public PercentFormula() => this.percentage = EmbeddedArrays.GetDouble(50);

    public bool _replaceJoin() => EmbeddedArrays.GetInt(0) != 0;

    public double? percent
    {
      set
      {
        double? valueOrDefault = value.GetValueOrDefault();
        double d = EmbeddedArrays.GetDouble(0);
        // A null value skips both the check and the assignment, so the current multiple is kept; a
        // value below the embedded bound throws ChartErrorException.
        if (valueOrDefault < d & value.HasValue)
          throw new ChartErrorException((ErrorCode) EmbeddedArrays.GetInt(35), new object[1]
          {
            (object) value
          });
        if (value.HasValue)
          this.percentage = (double) value.Value;
      }
    }

    public List<IVariabilityResult> _calculate(List<double?> data)
    {
      if (data != null)
      {
        List<IVariabilityResult> source = new List<IVariabilityResult>();
        // Too few items gives null, the same as null data.
        if (data.Count > EmbeddedArrays.GetInt(0))
        {
          foreach (double? nullable in data)
          {
            if (nullable.HasValue && !double.IsNaN(nullable.Value))
            {
              // With percent set to 0.1, a value of 200 gives plus and minus of 20 and a join of
              // 200; NaN values are excluded above, so From never returns null here.
              double num1 = (double) nullable.Value * this.percentage;
              ArrayExtensions.Append<IVariabilityResult>(source, new IVariabilityResult[1]
              {
                FormulaResult.From(new double?(num1), new double?(num1), (double) nullable.Value)
              });
            }
            else
              ArrayExtensions.Append<IVariabilityResult>(source, new IVariabilityResult[1]
              {
                FormulaResult._illegal()
              });
          }
          return source;
        }
      }
      return null;
    }
  }
}
