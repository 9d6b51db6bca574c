using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Defines a method to check equality of two point style options.
    /// </summary>
    internal class DefaultPointStyleComparer : IEquatable<IMarkerStyle>
    {
		/// <summary>
		/// Compares whole style options, including two nulls.
		/// </summary>
		public bool _equalsWith(IMarkerStyle x, IMarkerStyle y)
		{
			return StyleOptionUtils._isStyleOptionEquals(x, y);
		}

		public static readonly DefaultPointStyleComparer _defaultLegendSymbolPointStyleComparer = new DefaultPointStyleComparer();
    }
}
