/*
 * Bar plot definition on the cartesian base: encodings come from BarEncodingBuilder, views from
 * ClusteredSeriesLayout, axes are never swapped and mirroring is reported as unsupported.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;

    using GrapeCity.DataVisualization;

    using DataFrame;
    using ActiveReports.Rdl.ReportItems.Chart;

    internal class BarPlotPlugin<T> : CartesianPlotBase<T> where T : IPlotAreaDefinition {
        public override bool _getSwapAxes() => false;
        protected override IEncodingsDefinition __nff8c0dca41cfb35f2bafe21d(EncodingOptions properties) => new BarEncodingBuilder()._buildEncodingsDefinition(this, properties);
        /// <summary>
        /// Yields a view only for CartesianPlotDataModel data; any other data model gives null.
        /// </summary>
        protected override IPlotView CreateViewCore(ICoordinateSystemHostView parent, IPlotData dependencies) =>
            dependencies is CartesianPlotDataModel define?
            new ClusteredSeriesLayout<ICoordinateSystemHostView, BarPlotPlugin<T>>(parent, this, define): null;
        public override bool _supportMirror() => false;
        /// <summary>
        /// The coordinate system type is one of two resource strings, picked by whether a mirror
        /// detail encoding definition is absent or present.
        /// </summary>
        public override string _getCoordinateSystemType() => this._getGenericEncodingsDefinition()._getMirrorDetailEncodingDefinition() == null?
            ResourceStrings.LookupString("", 58795): ResourceStrings.LookupString("", 63644);
    }
}
