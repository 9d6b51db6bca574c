/*
 * Orders views for hover display by chaining comparers: the plot's hover-policy order comparer
 * when one is set, then selection state, and the first nonzero result decides.
 */
using System.Collections.Generic;

#nullable disable
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class HoverVisualOrderComparer : IComparer2<IView>
  {
    private readonly List<IComparer2<IView>> comparers;

    public HoverVisualOrderComparer(PlotDefinition2 plotDefinition)
    {
      this.comparers = new List<IComparer2<IView>>();
      IComparer2<IView> _visualViewOrderComparer = plotDefinition._hoverBehaviorPolicy._visualViewOrderComparer;
      if (_visualViewOrderComparer != null)
        this.comparers.Add(_visualViewOrderComparer);
      this.comparers.Add(SelectedStateComparer.Instance);
    }

    public double _compare(IView view1, IView view2)
    {
      // A zero result falls through to the next comparer, so selection state only breaks ties left
      // by the policy comparer.
      foreach (IComparer2<IView> comparer in this.comparers)
      {
        double num = comparer._compare(view1, view2);
        if (num != 0.0)
          return num;
      }
      return 0.0;
    }
  }
}
