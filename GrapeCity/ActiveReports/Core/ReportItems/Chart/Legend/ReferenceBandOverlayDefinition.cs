/*
 * Describes a reference-band overlay for one plot. It carries the axis item option and a display
 * mode, and supplies a symbol legend item and a legend items builder. It creates the band overlay
 * view only for a CartesianPlotView3 that is not also a CartesianPlotView2.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ReferenceBandOverlayDefinition : OverlayDefinitionBase<IAxisItem>, ILegendDefinition, IPluginHost, IPluginObjectProvider
    {
        private ILegendSymbolProvider legendDefinition;

        /// <summary>
        /// A null display setting in the option is replaced by the display value taken from an
        /// embedded constant.
        /// </summary>
        public ReferenceBandOverlayDefinition(IPlotDefinition a, IAxisItem b) : base(a, b, EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.OverlayDisplay>(b.display, (GrapeCity.DataVisualization.Options.OverlayDisplay) EmbeddedArrays.GetInt(0)))
        {
            _overlayLegendDefinition = new SymbolLegendItem(a, null);
        }

        /// <summary>
        /// A CartesianPlotView2 returns null even if it is also a CartesianPlotView3, and every
        /// other plot type returns null as well.
        /// </summary>
        public override IOverlayItemView _buildOverlayView(IPlotView a)
        {
            if ((!(a is CartesianPlotView2) ? 0 : 1) == 0)
            {
                int c;
                if (a is CartesianPlotView3)
                {
                    c = 0;
                }
                else
                {
                    c = 1;
                }

                if (c == 0)
                {
                    return new ReferenceBandOverlay<CartesianPlotView3, IAxisItem, ReferenceBandOverlayDefinition>(a as CartesianPlotView3, this);
                }
            }

            return null;
        }

        public ILegendSymbolProvider _overlayLegendDefinition
        {
            get
            {
                return legendDefinition;
            }
            private set
            {
                legendDefinition = value;
            }
        }


        public ILegendItemModelBuilder _getLegendItemsBuilder()
        {
            return new OverlayLegendItemsBuilder();
        }
    }
}
