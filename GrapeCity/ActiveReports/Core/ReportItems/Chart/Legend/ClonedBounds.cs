/*
 * Wraps a bounding-rectangle provider so that it holds its own snapshot of the rectangle taken
 * when Pack runs, instead of asking the original provider each time.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ClonedBounds : IBoundingRectangleProvider2, IInterfaceQueryable
	{
		private readonly IRectangle bounds;

		/// <summary>
		/// Returns null rather than a wrapper when either the provider or its rectangle is null, so
		/// callers must handle a missing result.
		/// </summary>
		public static IBoundingRectangleProvider2 Pack(IBoundingRectangleProvider2 provider)
		{
			if (provider != null)
			{
				IRectangle rectangle = provider._getBoundingRectangle();
				if (rectangle != null)
				{
					return new ClonedBounds(rectangle);
				}
			}
			return null;
		}

		protected ClonedBounds(IRectangle rectangle)
		{
			bounds = rectangle.clone();
		}

		public IRectangle _getBoundingRectangle()
		{
			// Each read calls clone() again, so callers get that call's result rather than the
			// stored field itself.
			return bounds.clone();
		}

		public IInterfaceQueryable queryInterface(string typeName)
		{
			if (typeName == ResourceStrings.LookupString("", 63031))
			{
				return this;
			}
			return null;
		}
	}
}
