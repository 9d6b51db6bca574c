/*
 * Keeps a list of grid-line views and hands out, on request, the grid-line models of the visible
 * ones.
 */
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class GridLineCollection : IGridLinesProvider, IInterfaceQueryable
    {
        // Fields
        private readonly List<IGridLineView> gridLineDefinitions;

        // Methods
        public GridLineCollection(List<IGridLineView> definitions)
        {
            gridLineDefinitions = definitions;
        }

        /// <summary>
        /// Walks the views in order and skips hidden ones. A view counts only when it answers the
        /// grid-line interface query, and its answer, cast to IGridLineModel, is added to the
        /// result. When nothing qualifies, the list returned is new and empty.
        /// </summary>
        public List<IGridLineModel> gridLines()
        {
            IInterfaceQueryable queryInterface = null;
            IGridLineModel gridLine = null;
            List<IGridLineModel> list = new List<IGridLineModel>();
            using (List<IGridLineView>.Enumerator enumerator = gridLineDefinitions.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IGridLineView current = enumerator.Current;
                    if (current._visible)
                    {
                        queryInterface = current.queryInterface(IGridLinesProvider._gridlineInterface);
                        if (queryInterface != null)
                        {
                            gridLine = queryInterface as IGridLineModel;
                            ArrayExtensions.Append<IGridLineModel>(list, gridLine);
                        }
                    }
                }
            }
            return list;
        }

        public IInterfaceQueryable queryInterface(string name)
        {
            // The collection itself answers no interface name, so asking it for any name gives
            // null.
            return null;
        }
    }
}
