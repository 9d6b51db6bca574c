/*
 * Compares two radial gradient options by value. The same reference, including two nulls, is
 * equal, and a single null is not. Otherwise type, extent keyword, positions and color stops must
 * all match, with the lists checked by their own array comparers.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartOptionEqualityComparer : IEquatable<RadialGradientOption>
	{
		public bool _equalsWith(RadialGradientOption value1, RadialGradientOption value2)
		{
			if (value1 == value2)
				return true;
			
			if (value1 == null || value2 == null)
				return false;
			
if(value1.type == value2.type&&value1.extentKeyword == value2.extentKeyword&&GradientPositionComparer.ArrayComparer._equalsWith(value1.position, value2.position)&&ColorStopComparer2.ArrayComparer._equalsWith(value1.colorStops, value2.colorStops)){
			return true;}
			return false;
		}
		public static readonly ChartOptionEqualityComparer Instance = new ChartOptionEqualityComparer();
	}
}
