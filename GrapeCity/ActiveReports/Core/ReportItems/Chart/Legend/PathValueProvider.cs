/*
 * Answers path lookups for one chart element, first from values stored under that path and
 * otherwise by evaluating the path against the element. Set only writes to the store, so stored
 * values take priority over evaluated ones.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PathValueProvider : IIndexer, IInterfaceQueryable
    {
        private readonly IIndexedAccessor store;
        private readonly IChartElement2 element;

        public PathValueProvider(IChartElement2 a)
        {
            store = new PathValueStore();
            element = a;
        }

        public ValueResult Get(string a, bool b = false)
        {
            var c = PathTemplates.slicePathArray(a);
            if (c.Count <= 0)
                return null;

            var d = store.Get(c);
            if (d == null)
            {
                // When b is true a miss returns null; an evaluated value is not written to the
                // store, so each miss evaluates the path again.
                if (b == false)
                {
                    var e = new SlicedPathProvider(a);
                    d = new ValueResult(e._getValue(element));
                }
            }

            return d;
        }

        public void Set(string a, object b)
        {
            var c = PathTemplates.slicePathArray(a);
            if (c.Count > 0)
                store.Set(c, b);
        }

        public IInterfaceQueryable queryInterface(string a)
        {
            return null;
        }
    }
}
