/*
 * Builds the legend data model for a plot's overlays by scanning its overlay definitions in order.
 * It takes the legend symbol provider from those that implement ILegendDefinition and wraps the
 * first one found in a LegendItemsView. When no overlay carries a legend definition, the result is
 * null, which lets a caller move on to another builder.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System;
	using System.Linq;
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.Components.Variants;
	using GrapeCity.DataVisualization.Chart.CSharp;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Chart.Styles;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents an overlay legend data model builder.
	/// </summary>
	internal class DefaultOverlayLegendDataModelBuilder : IOverlayLegendDataModelBuilder, IInterfaceQueryable 
	{
		public ILegend _buildOverlayLegendDataModel(IPlotDefinition plotDefinition)
		{
            var legendDefinition = CollectOverlayDefinitions(plotDefinition._overlayDefinitions());

            if (legendDefinition != null)
            {
                return new LegendItemsView(legendDefinition);
            }
            else
            {
                return null;
            }
		}

        protected ILegendSymbolProvider CollectOverlayDefinitions(System.Collections.Generic.List<IOverlayDefinition> overlayDefinitions)
        {
            // Providers are gathered in the same order as the overlay definitions, and that order
            // decides which one FindLegendDefinition picks.
            List<ILegendSymbolProvider> availableDefinitions = new List<ILegendSymbolProvider>();

            // A null overlay list throws here; overlays that do not implement ILegendDefinition
            // are skipped.
            foreach (var overlayDefinition in overlayDefinitions)
            {
                if (overlayDefinition is ILegendDefinition)
                {
                    var definition = overlayDefinition as ILegendDefinition;

                    ArrayExtensions.Append(availableDefinitions, new ILegendSymbolProvider[] { definition._overlayLegendDefinition });
                }
            }

            return this.FindLegendDefinition(availableDefinitions);
        }

        ILegendSymbolProvider FindLegendDefinition(System.Collections.Generic.List<ILegendSymbolProvider> definitions)
        {
            // An empty list gives null; otherwise only the first provider is used and the rest are
            // ignored, e.g. three legend overlays give the first overlay's provider.
            if (definitions.Count <= 0)
            {
                return null;
            }

            return definitions[0];
        }

        ///<summary>
        /// Queries the interface based on the name of the interface.
        ///</summary>
        ///<param name="interfaceName">Name of the interface.</param>
        ///<returns>An IInterfaceQueryable.</returns>
        public IInterfaceQueryable queryInterface(string interfaceName)
		{
			// Matches only the exact full name of IInterfaceQueryable and returns null for every
			// other name.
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
