/*
 * Supplies a PathAccessor that splits paths with PathTemplates.slicePathArray, passes values
 * through unchanged, and answers the keyed override with ValueHelper.Undefined.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SlicedPathProvider : PathAccessor<object>
	{
		public SlicedPathProvider(string path)
			: base(path)
		{
		}

		protected override List<string> SplitPath(string path)
		{
			// A null path yields an empty list instead of reaching the slicer.
			if (path != null)
			{
				return PathTemplates.slicePathArray(path);
			}
			return new List<string>();
		}

		protected override object ConvertValue(object value)
		{
			return value;
		}

		/// <summary>
		/// Returns Undefined for every target and key.
		/// </summary>
		protected override object __ndda48569bfc6d60795556a5d(object target, string key)
		{
			return ValueHelper.Undefined;
		}
	}
}
