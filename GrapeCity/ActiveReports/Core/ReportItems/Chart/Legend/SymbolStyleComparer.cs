/*
 * Compares two marker styles by the look of their symbol. It uses each symbol style value where
 * one is set and falls back to the marker's own value otherwise.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Provides a method to compare shape style to determine the style for a legend symbol shown against data point
    /// which has a specific shape defined.
    /// </summary>
    internal class SymbolStyleComparer : IEquatable<IMarkerStyle>
    {
		public bool _equalsWith(IMarkerStyle x, IMarkerStyle y)
		{
			if (ReferenceEquals(x, y))
				return true;
			var symbolStyleA = x?.symbolStyle;
			var symbolStyleB = y?.symbolStyle;
			// Example: if x's symbol style has no fill opacity but x has 0.5, then 0.5 is
			// compared.
			var fillOpacity1 = symbolStyleA?.fillOpacity ?? x?.fillOpacity;
			var fillOpacity2 = symbolStyleB?.fillOpacity ?? y?.fillOpacity;
			var fill1 = symbolStyleA?.Fill ?? x?.fill;
			var fill2 = symbolStyleB?.Fill ?? y?.fill;
			var stroke1 = symbolStyleA?.stroke ?? x?.stroke;
			var stroke2 = symbolStyleB?.stroke ?? y?.stroke;
			var strokeDasharray1 = symbolStyleA?.strokeDasharray ?? x?.strokeDasharray;
			var strokeDasharray2 = symbolStyleB?.strokeDasharray ?? y?.strokeDasharray;
			var strokeOpacity1 = symbolStyleA?.strokeOpacity ?? x?.strokeOpacity;
			var strokeOpacity2 = symbolStyleB?.strokeOpacity ?? y?.strokeOpacity;
			var strokeWidth1 = symbolStyleA?.strokeWidth ?? x?.strokeWidth;
			var strokeWidth2 = symbolStyleB?.strokeWidth ?? y?.strokeWidth;
			// Every listed value must match. Colours go through the colour comparer and stroke
			// width through the nullable double comparer. Shape and size are read only from the
			// markers, so a symbol style never overrides them.
			return fillOpacity1 == fillOpacity2
				&& ColorOptionComparer._colorOptionEqualityComparer._equalsWith(fill1, fill2)
				&& ColorOptionComparer._colorOptionEqualityComparer._equalsWith(stroke1, stroke2)
				&& strokeDasharray1 == strokeDasharray2
				&& strokeOpacity1 == strokeOpacity2
				&& NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(strokeWidth1, strokeWidth2)
				&& x?.symbolShape == y?.symbolShape
				&& x?.symbolSize == y?.symbolSize;
		}

		public static readonly SymbolStyleComparer _defaultLegendSymbolPointWithSymbolStyleComparer = new SymbolStyleComparer();
    }
}
