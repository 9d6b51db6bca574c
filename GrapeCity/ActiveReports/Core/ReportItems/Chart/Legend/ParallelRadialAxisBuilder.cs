/*
 * A plugin that builds a parallel radial axis definition oriented on Y, but only for plots of one
 * coordinate-system type; otherwise it returns null. Its name, type and priority of 1 are set once
 * in the constructor and exposed read-only. A shared default instance is kept in a static field.
 */
using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ParallelRadialAxisBuilder : IAxisDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		private string _name;
		private string _type;
		private double _priority;
		
		public ParallelRadialAxisBuilder()
		{
			name = ResourceStrings.LookupString("", 62360);
			type = ResourceStrings.LookupString("", 60347);
			priority = 1;
		}
		
		public ILayoutContext _buildAxisDefinition(ICoordinateSystemDefinition builder, IPlotDefinition model, IAxis2 axis, IPlugin plugin)
			{
				if (model._getCoordinateSystemType() == ResourceStrings.LookupString("", 61584))
				{
					// Both the coordinate-system type and the concrete PlotDefinition2 class must
					// match; a matching type on any other plot model still returns null.
					if (model is PlotDefinition2)
						return new ParallelRadialAxisDefinition(builder, axis, Orientation.Y, null);
				}
				
				return null;
			}
		
		public string name
		{
			get { return _name; }
			private set { _name = value; }
		}
		
		public string type
		{
			get { return _type; }
			private set { _type = value; }
		}
		
		public double priority
		{
			get { return _priority; }
			private set { _priority = value; }
		}
		
		public IInterfaceQueryable queryInterface(string name)
			{
				// Two interface names are answered with this instance, matching the two plugin
				// roles it implements.
				if (name == ResourceStrings.LookupString("", 57461) || name == ResourceStrings.LookupString("", 61791))
					return this;
				
				return null;
			}
		public static readonly ParallelRadialAxisBuilder _defaultParallelRadialAxisDefinitionBuilder = new ParallelRadialAxisBuilder();
	}
}
