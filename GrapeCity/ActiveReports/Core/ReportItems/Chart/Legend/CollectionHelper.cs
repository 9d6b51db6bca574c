using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides extensions.
    /// </summary>
    internal static class CollectionHelper
    {
        #region Enumerables

        /// <summary>
        /// For each element <see cref="IEnumerable{T}"/>
        /// </summary>
        /// <typeparam name="T">Type of element</typeparam>
        /// <param name="sequence">Enumerables sequence</param>
        /// <param name="action">Action for each element</param>
        internal static void ForEach<T>(this IEnumerable<T> sequence, Action<T> action)
        {
            // Runs eagerly in sequence order; an exception from the action stops the loop and
            // leaves later elements unvisited.
            foreach (T element in sequence)
            {
                action(element);
            }
        }

        #endregion
    }
}
