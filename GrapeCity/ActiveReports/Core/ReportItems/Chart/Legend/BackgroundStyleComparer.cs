/*
 * Decides whether two marker styles match by comparing only their background style options; one
 * shared instance serves every caller.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BackgroundStyleComparer : IEquatable<IMarkerStyle>
    {
		public bool _equalsWith(IMarkerStyle x, IMarkerStyle y)
		{
			if (ReferenceEquals(x, y))
				return true;
			// A null marker yields a null background style here.
			StyleOption xStyle = x?.backgroundStyle;
			StyleOption yStyle = y?.backgroundStyle;
			return StyleOptionUtils._isStyleOptionEquals(xStyle, yStyle);
		}

		public static readonly BackgroundStyleComparer Instance = new BackgroundStyleComparer();
    }
}
