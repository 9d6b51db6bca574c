/*
 * An axis view builder that never produces a view and answers interface queries for one looked-up
 * name with itself.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class NullAxisViewBuilder : IAxisViewBuilder, IInterfaceQueryable
	{
		public IAxisView buildAxisView(ICoordinateSystemView axisContext, ILayoutContext axisDefinition)
			{
				return null;
			}
		public IInterfaceQueryable queryInterface(string name)
			{
				if (name == ResourceStrings.LookupString("", 60174))
					return this;
				
				return null;
			}
	}
}
