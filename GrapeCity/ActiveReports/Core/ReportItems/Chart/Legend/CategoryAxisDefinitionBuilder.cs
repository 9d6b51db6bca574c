using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents a legend item model builder that provides no items.
    /// </summary>
    internal class CategoryAxisDefinitionBuilder : ILegendItemModelBuilder
    {
        /// <inheritdoc />
        public List<ILegendItemData> _buildLegendItemDataModels(
            LegendItemsView itemsView,
            ILegendSymbolProvider symbolProvider,
            IOverlayItemView overlayView)
        {
            return new List<ILegendItemData>();
        }
    }
}
