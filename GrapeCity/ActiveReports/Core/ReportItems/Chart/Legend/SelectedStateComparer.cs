/*
 * Compares two views by selection state alone, giving 1 when only the first is selected, -1 when
 * only the second is, and 0 otherwise.
 */
#nullable disable
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SelectedStateComparer : IComparer2<IView>
  {
    public static readonly SelectedStateComparer Instance = new SelectedStateComparer();

    public double _compare(IView view1, IView view2)
    {
      // Views that are not both ISelectionView always compare as equal (0).
      if (view1 is ISelectionView && view2 is ISelectionView)
        return this.CompareSelection((ISelectionView) view1, (ISelectionView) view2);
      return 0.0;
    }

    private int CompareSelection(ISelectionView b, ISelectionView c)
    {
      if (b._isSelected())
      {
        if (!c._isSelected())
          return 1;
      }
      else if (c._isSelected())
        return -1;
      return 0;
    }
  }
}
