/*
 * Compares two grouping keys for equality through the shared _detailValueEqualityComparer
 * instance.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DetailValueComparer : IEquatable<IGroupingKeyDefinition>
    {
        // Fields
        public static readonly DetailValueComparer _detailValueEqualityComparer = new DetailValueComparer();

        // Methods
        public bool _equalsWith(IGroupingKeyDefinition x, IGroupingKeyDefinition y)
        {
            // Two nulls are equal and a null with a non-null is not, so the calls below never run
            // on null.
            if ((x == null) && (y == null))
            {
                return true;
            }
            if (x == null || y == null)
            {
                return false;
            }
            if (x == y)
            {
                return true;
            }
            // Keys are compared by value through the data-value comparer, while definitions must
            // be the very same object.
            if (DataValueEqualityProvider._dataValueTypeEqualityComparer._equalsWith(x._key(), y._key()))
            {
                return x._definition() == y._definition();
            }
            return false;
        }
    }
}
