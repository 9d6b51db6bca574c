/*
 * Chooses a legend view for a legend model. A color legend model gets a LegendTitleView, and an
 * itemized model with at least one item gets an ItemizedLegend. Any other model, or any model that
 * reports itself unavailable, yields null. Subclasses can replace the itemized view through the
 * virtual factory method.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a legend view builder.
	/// </summary>
	internal class DefaultLegendViewBuilder : ILegendViewBuilder, IInterfaceQueryable 
	{
		public ILegendView _buildLegendView(IChartPlot plot, ILegend legendModel)
		{
			if (legendModel._getAvailable())
			{
				// The color check comes first, so a model implementing both interfaces gets the
				// color view.
				if (legendModel is IColorLegendDataModel)
				{
					var legendDataModel = (legendModel as IColorLegendDataModel);

					return CreateSymbolLegendView(plot, legendDataModel);
				}
				else if (legendModel is IItemizedLegendDataModel)
				{
					var itemizedLegendDataModel = (legendModel as IItemizedLegendDataModel);

					// An itemized legend with no items produces no view at all rather than an
					// empty one.
					if (itemizedLegendDataModel._items().Count == 0)
					{
						return null;
					}

					return CreateDataLegendView(plot, itemizedLegendDataModel);
				}
			}
			
			return null;
		}

        protected virtual ILegendView CreateDataLegendView(IChartPlot plot, IItemizedLegendDataModel legendDataModel)
        {
            return new ItemizedLegend(plot, legendDataModel); 
        }

        protected ILegendView CreateSymbolLegendView(IChartPlot plot, IColorLegendDataModel legendDataModel )
        {
            return new LegendTitleView(plot, legendDataModel);
        }

        ///<summary>
        /// Queries the interface based on the name of the interface.
        ///</summary>
        ///<param name="interfaceName">Name of the interface.</param>
        ///<returns>An IInterfaceQueryable.</returns>
        public IInterfaceQueryable queryInterface(string interfaceName)
		{
			// Only the exact full name of IInterfaceQueryable matches; any other name, including
			// that of ILegendViewBuilder, returns null.
			if (interfaceName == typeof(IInterfaceQueryable).FullName)
			{
				return this;
			}
			else
			{
				return null;
			}
		}
	}
}
