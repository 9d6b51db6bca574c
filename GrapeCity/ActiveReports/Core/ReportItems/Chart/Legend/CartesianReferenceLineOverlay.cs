/*
 * Defines the reference-line overlay for cartesian plots. The constructor passes the option's
 * display setting to the base, using below when it is unset, and attaches a symbol legend item
 * built on a ReferenceLineLegendBuilder. _buildOverlayView returns a view only for
 * CartesianPlotView3, and _getLegendItemsBuilder returns a new LegendItemsBuilder on each call.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianReferenceLineOverlay : OverlayDefinitionBase<IReferenceLine>, ILegendDefinition, IPluginHost, IPluginObjectProvider
	{
		public CartesianReferenceLineOverlay(IPlotDefinition definition, IReferenceLine option) : base(definition, option, EnumHelper._toNonNullEnum(option.display, OverlayDisplay.below))
		{
			ReferenceLineLegendBuilder legendBuilder = new ReferenceLineLegendBuilder();

			_overlayLegendDefinition = new SymbolLegendItem(definition, legendBuilder);
		}

		public override IOverlayItemView _buildOverlayView(IPlotView plotView)
		{
			// CartesianPlotView2 is tested explicitly, but it gets null just as any other
			// unmatched plot view does.
			if (plotView is CartesianPlotView2)
			{
				return null;
			}

			if (plotView is CartesianPlotView3)
			{
				return new ReferenceLineOverlay<CartesianPlotView3, IReferenceLine, CartesianReferenceLineOverlay>(plotView as CartesianPlotView3, this);
			}

			return null;

		}

		public ILegendItemModelBuilder _getLegendItemsBuilder()
		{
			return new LegendItemsBuilder();
		}

		private ILegendSymbolProvider overlayLegendDefinition;
		public ILegendSymbolProvider _overlayLegendDefinition
		{
			get
			{
				return overlayLegendDefinition;
			}
			private set
			{
				overlayLegendDefinition = value;
			}
		}
	}
}
