/*
 * Defines a Sankey plot on a plot area. The constructor reads the Sankey configuration once and
 * derives two layout values from it: node height as a fraction of the radius, and the gap between
 * nodes in radians. Building a view wraps this definition in a SankeyPlotView4. Building data
 * creates a SankeyFlowsBuilderStrict and initializes it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SankeyPlot<TArea> : SankeyPlotBuilder<TArea>, ISankeyPlot, SankeyPlotDefinition, IGenericEncodingsHost<ISankeySeries>, IPlotDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost where TArea : IPlotAreaDefinition
    {
        public double _nodeHeightInPercentageOfRadius { get; private set; }
        public double _nodeGapInRadian { get; private set; }
        public SankeyPlot(TArea area, IDataSchema schema, PlotConfig3 config) : base(area, schema, config)
        {
            // The configuration is fetched once and shared by both derivations; the two values are
            // set only here.
            ISankeyElement option = _getSankeyPlotConfigOption();
            _nodeHeightInPercentageOfRadius = _injectSankeyNodeHeightToUserDefinedDataBeforeLayout(option);
            _nodeGapInRadian = _injectSankeyNodeGapToUserDefinedDataBeforeLayout(option);
        }
        /// <summary>
        /// If the data does not implement ISankeyOptions, the `as` cast gives null and the view
        /// receives null.
        /// </summary>
        protected override IPlotView CreateViewCore(ICoordinateSystemHostView host, IPlotData data) { return new SankeyPlotView4<ICoordinateSystemHostView, SankeyPlot<TArea>>(host, this, data as ISankeyOptions); }
        /// <summary>
        /// The builder is initialized before it is returned, so callers never get an uninitialized
        /// data object.
        /// </summary>
        protected override IPlotData CreateDataCore(IDataSource2 source) { var r = new SankeyFlowsBuilderStrict(this, source); r._initialize(); return r; }
        public override string _getCoordinateSystemType() { return ResourceStrings.LookupString("RSKBIwElYyW/BCcMOjg3Xb0FPgYutq7jyaS8LIAILxrV2YCBQXRN", 63229); }
        /// <summary>
        /// When innerRadius is set, the height is a stored constant minus that radius; otherwise it
        /// is a separate stored constant.
        /// </summary>
        private double _injectSankeyNodeHeightToUserDefinedDataBeforeLayout(ISankeyElement option) { return option.innerRadius is double innerRadius ? EmbeddedArrays.GetDouble(1) - innerRadius : EmbeddedArrays.GetDouble(118); }
        private double _injectSankeyNodeGapToUserDefinedDataBeforeLayout(ISankeyElement option)
        {
            // A missing node section or padAngle falls back to a stored constant in degrees.
            // Either value is converted to radians.
            var n = option.node;
            if (n != null)
            {
                if (n.padAngle != null)
                {
                    return HashHelper._degreeToRadian(n.padAngle.Value);
                }
            }
            return HashHelper._degreeToRadian(EmbeddedArrays.GetDouble(1));
        }
    }
}
