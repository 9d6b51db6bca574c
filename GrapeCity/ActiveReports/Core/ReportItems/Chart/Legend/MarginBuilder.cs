/*
 * Builds a BoundsOptions from up to four optional margin values, copying each value that is
 * supplied and leaving the other sides at the BoundsOptions defaults.
 */
using System;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class MarginBuilder
	{
		/// <summary>
		/// Arguments are read in the order left, top, right, bottom, so a null argument leaves that
		/// side untouched.
		/// </summary>
		public static BoundsOptions _buildMargin(double? a = null, double? b = null, double? c = null, double? d = null)
		{
			BoundsOptions e = new BoundsOptions();
			if (a != null)
			{
				e.Left = System.Convert.ToDouble(a);
			}
			if (b != null)
			{
				e.Top = Convert.ToDouble(b);
			}
			if (c != null)
			{
				e.right = Convert.ToDouble(c);
			}
			if (d != null)
			{
				e.bottom = Convert.ToDouble(d);
			}
			return e;
		}
	}
}
