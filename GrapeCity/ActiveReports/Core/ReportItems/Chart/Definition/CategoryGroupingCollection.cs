using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Represents a collection of category groupings in a chart tree.
    /// </summary>
    [System.Serializable]
    public sealed class CategoryGroupingCollection : Collection<CategoryGrouping>
    {
        /// <summary>
        /// Creates a new instance of the <see cref="CategoryGroupingCollection"/> class.
        /// </summary>
        public CategoryGroupingCollection()
        {
        }

        /// <summary>
        /// Adds the items to the collection.
        /// </summary>
        /// <param name="collection">The collection to add items from.</param>
        public void AddRange(IEnumerable<CategoryGrouping> collection)
        {
            // A null source adds nothing instead of throwing.
            if (collection == null)
            {
                return;
            }

            foreach (var item in collection)
            {
                // Each item goes through Add, so any Collection insert override also runs for bulk
                // adds.
                Add(item);
            }
        }
    }
}
