using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides a method to compare shape style to determine the style for a legend symbol shown against data point
    /// which has a specific shape defined.
    /// </summary>
    internal class LineWithSymbolStyleComparer : IEquatable<IMarkerStyle>
    {
		public bool _equalsWith(IMarkerStyle x, IMarkerStyle y)
		{
			if (ReferenceEquals(x, y))
				return true;
			if (SymbolStyleComparer._defaultLegendSymbolPointWithSymbolStyleComparer._equalsWith(x, y))
				return LineDataPointStyleOptionEqualityComparer._lineDataPointStyleOptionEqualityComparer._equalsWith(x, y);
			return false;
		}

		public static readonly LineWithSymbolStyleComparer _legendSymbolLinePointViewWithSymbolStyleComparer = new LineWithSymbolStyleComparer();
    }
}
