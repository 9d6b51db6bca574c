/*
 * Maps a Collection through a converter into a new Collection and drops any null results. A null
 * or empty source yields an empty collection, never null.
 */
using System.Collections.ObjectModel;
using System.Linq;
using GrapeCity.ActiveReports.Rdl.Tools;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class CollectionConverter
    {
        public static Collection<TTarget> Convert<TSource, TTarget>(this Collection<TSource> source, System.Func<TSource, TTarget> converter)
        {
            var outputCollection = new Collection<TTarget>();
            if (source != null && source.Count > 0)
            {
                // Where runs after Select, so the null filter applies to converter output. Null
                // source items still reach the converter.
                outputCollection.AddRange(source.Select(converter).Where(p => p != null));
            }
            return outputCollection;
        }
    }
}
