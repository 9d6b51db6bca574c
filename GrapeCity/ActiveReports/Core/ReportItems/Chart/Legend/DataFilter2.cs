/*
 * Abstract base for a filter that turns one list into a filtered list.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal abstract class DataFilter2<T> : IFilterable<T>
  {
    public abstract List<T> _filter(List<T> inputs);
  }
}
