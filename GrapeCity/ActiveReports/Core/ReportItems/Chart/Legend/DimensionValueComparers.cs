/*
 * Decides whether two dimension values are equal: identical references match, a null on either
 * side fails, and otherwise both the raw values and the key arrays must match under the shared
 * data value comparers, raw values first.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents an equality comparer for dimension values.
    /// </summary>
	internal class DimensionValueComparers : IEquatable<IDimensionValue>
    {
        /// <inheritdoc />
        public bool _equalsWith(IDimensionValue x, IDimensionValue y)
        {
            if (ReferenceEquals(x, y))
            {
                return true;
            }

            // Only reached when the references differ, so one null here means no match.
            if (Equals(x, null) || Equals(y, null))
            {
                return false;
            }

            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(x.rawValue, y.rawValue) == false)
            {
                return false;
            }

            return DataValueEqualityProvider._dataValueTypeArrayEqualityComparer._equalsWith(x.Keys, y.Keys);
        }

        /// <summary>
        /// The shared instance.
        /// </summary>
        public static readonly DimensionValueComparers _dimensionValueEqualityComparer = new DimensionValueComparers();
    }
}
