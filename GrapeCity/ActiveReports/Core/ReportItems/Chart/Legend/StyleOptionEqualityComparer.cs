/*
 * Decides whether two StyleOption values are equal by comparing fill and stroke colors, dash
 * pattern, stroke width and both opacities, each through its own shared comparer; the static
 * instance can be reused.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class StyleOptionEqualityComparer : IEquatable<StyleOption>
	{
		public bool _equalsWith(StyleOption value1, StyleOption value2)
		{
			// The same reference, including both null, counts as equal before any field is read.
			if (value1 == value2)
				return true;
			
			if (value1 == null || value2 == null)
				return false;
			
			// The first field that differs ends the check with false.
			if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(value1.fill, value2.fill))
				return false;
			if (!ColorOptionComparer._colorOptionEqualityComparer._equalsWith(value1.stroke, value2.stroke))
				return false;
			if (!StringEqualityComparer._stringEqualityComparer._equalsWith(value1.strokeDasharray, value2.strokeDasharray))
				return false;
			if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(value1.strokeWidth, value2.strokeWidth))
				return false;
			if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(value1.fillOpacity, value2.fillOpacity))
				return false;
			if (!NullableDoubleEqualityComparer._numberEqualityComparer._equalsWith(value1.strokeOpacity, value2.strokeOpacity))
				return false;
			
			return true;
			
		}
		public static readonly StyleOptionEqualityComparer _defaultEqualityComparer = new StyleOptionEqualityComparer();
	}
}
