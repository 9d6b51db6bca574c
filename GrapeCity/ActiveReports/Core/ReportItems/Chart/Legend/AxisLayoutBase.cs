/*
 * Gives coordinate-system layouts of ChartAxisView a helper that turns an element's height and
 * width options into a size inside given bounds. Each dimension is resolved on its own and starts
 * at zero.
 */
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Rendering;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class AxisLayoutBase : CoordinateSystemLayoutBase<ChartAxisView>
	{
		/// <summary>
		/// Returns null for a null element. A dimension whose option is null, has another type or
		/// is not positive stays at zero.
		/// </summary>
		protected ISize ComputeSize(IRectangle bounds, ISizedElement element)
		{
			if (element == null)
			{
				return null;
			}
			ISize size = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
			ValueOption height = element.height;
			if (height != null)
			{
				// For this option type, the value is capped at a table constant and then
				// multiplied by the matching bounds dimension.
				if ((int)height.Type == EmbeddedArrays.GetInt(2) && height.value > EmbeddedArrays.GetDouble(0))
				{
					double ratio = height.value > EmbeddedArrays.GetDouble(1) ? EmbeddedArrays.GetDouble(1) : height.value;
					size.height = ratio * bounds.height;
				}
				else if ((int)height.Type == EmbeddedArrays.GetInt(14) && height.value > EmbeddedArrays.GetDouble(0))
				{
					// The other accepted type passes the bounds dimension and the value to
					// MathHelper.huy.
					size.height = MathHelper.huy(bounds.height, height.value);
				}
			}
			ValueOption width = element.width;
			if (width != null)
			{
				if ((int)width.Type == EmbeddedArrays.GetInt(2) && width.value > EmbeddedArrays.GetDouble(0))
				{
					double ratio = width.value > EmbeddedArrays.GetDouble(1) ? EmbeddedArrays.GetDouble(1) : width.value;
					size.width = ratio * bounds.width;
				}
				else if ((int)width.Type == EmbeddedArrays.GetInt(14) && width.value > EmbeddedArrays.GetDouble(0))
				{
					size.width = MathHelper.huy(bounds.width, width.value);
				}
			}
			return size;
		}

		protected AxisLayoutBase()
		{
		}
	}
}
