/*
 * Chains view comparers and returns the first nonzero result, or 0 when all of them tie. The chain
 * starts with the hover policy's comparer when there is one. It then adds exactly one of
 * DefaultViewOrderComparer or SelectionOrderComparer, chosen at construction.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class VisualViewOrderComparer : IComparer2<IView>
    {
        private readonly List<IComparer2<IView>> comparers;
        public VisualViewOrderComparer(SeriesDefinition a)
        {
            comparers = new List<IComparer2<IView>>();
            IComparer2<IView> b = a._hoverBehaviorPolicy._visualViewOrderComparer;
            if (b != null)
            {
                comparers.Append(new[] {b});
            }

            // A non-default selection mode, or a cluster-or-stack detail encoding grouped as
            // STACK, selects DefaultViewOrderComparer. Every other case, including no such
            // encoding or any other group value, uses SelectionOrderComparer.
            if (a._getDvConfigOption().selectionMode != default(DvSelectionMode))
            {
                comparers.Append(new[] {DefaultViewOrderComparer.Instance});
                return;
            }

            IGroupedFieldDefinition c = a._getGenericEncodingsDefinition()._getClusterOrStackDetailEncodingDefinition();
            if (c != null)
            {
                switch (c._group)
                {
                    case DvGroup.STACK:
                        comparers.Append(new[] {DefaultViewOrderComparer.Instance});
                        return;
                }
            }

            comparers.Append(new[] {SelectionOrderComparer.Instance});
        }

        public double _compare(IView a, IView b)
        {
            foreach (IComparer2<IView> c in comparers)
            {
                double d = c._compare(a, b);
                if (d != 0)
                {
                    return d;
                }
            }

            return 0;
        }
    }
}
