/*
 * Compares marker styles for line legend symbols. When neither has a line style, it compares the
 * line-related style options directly; otherwise it defers to the line data point comparer.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LineStyleComparer : IEquatable<IMarkerStyle>
    {
		public bool _equalsWith(IMarkerStyle x, IMarkerStyle y)
		{
			if (ReferenceEquals(x, y))
				return true;

			var lineStyleA = x?.lineStyle;
			var lineStyleB = y?.lineStyle;
			if (lineStyleA == null && lineStyleB == null)
				return StyleOptionUtils._isStyleOptionLineEquals(x, y);
			return LineDataPointStyleOptionEqualityComparer._lineDataPointStyleOptionEqualityComparer._equalsWith(x, y);
		}

		public static readonly LineStyleComparer _legendSymbolLinePointViewStyleComparer = new LineStyleComparer();
    }
}
