/*
 * Traversal state carrying a running integer. SeriesViewCounter adds each group's series view
 * count to it, starting from the EmbeddedArrays integer at index 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ViewCountAccumulator : TraverseState, ILayoutIndexed, IHitItem
    {
        public ViewCountAccumulator()
        {
            this.Index = EmbeddedArrays.GetInt(0);
        }

        public int Index
        {
            get
            {
                return index;
            }
            set
            {
                index = value;
            }
        }

        private int index;
    }
}
