/*
 * Keeps only inputs that are IPointPathContext and whose condition, compiled once in the
 * constructor, converts to true through ToBool; order is preserved.
 */
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ExpressionFilter<T> : DataFilter2<T> where T : IPointView2
  {
    private readonly IExpressionEvaluator2 condition;

    public ExpressionFilter(string condition)
    {
      this.condition = new ExpressionEvaluator3(condition);
    }

    public override List<T> _filter(List<T> inputs)
    {
      return inputs.Where(input => {
        if ( input is IPointPathContext )
          return !!ChartGeometryHelper.ToBool( condition._evaluate( (IPointPathContext)(object) (input) ) );
        else
          return false;
       }).ToList();
    }
  }
}
