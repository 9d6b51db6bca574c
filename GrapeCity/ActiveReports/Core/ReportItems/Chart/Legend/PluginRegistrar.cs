/*
 * Fills PluginRegistry.defaultPluginCollection with the plugins, symbol and axis definition
 * builders, and layout policies listed below, using 124 register calls. Register reads no input
 * and returns nothing, so its only effect is the state it leaves in that shared collection. Each
 * call pairs an object with a nullable bool. The object is read from a static field, produced by a
 * static factory method, or created with new. The bool is either an EmbeddedArrays integer
 * compared with zero or default(bool?), which carries no value.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
internal class PluginRegistrar {
    /// <summary>
    /// Nothing here guards against a second call, so calling Register again repeats all 124
    /// registrations. What happens to an object that is already present is up to register. An
    /// exception from any factory call or register call stops the method there and leaves every
    /// later entry unregistered.
    /// </summary>
    public static void Register() {
        // The flag is computed on each line as it runs: EmbeddedArrays.GetInt(1) is read, tested
        // against zero and wrapped as a bool? that always has a value. Lines that read index 0
        // pass that index's comparison instead. Lines with default(bool?) hand register a flag
        // whose HasValue is false.
        PluginRegistry.defaultPluginCollection.register(OverlayPluginFive._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPluginSix._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayDefinitionPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(AlternateOverlayDefinitionPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ThirdOverlayDefinitionPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ValueFormattingPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ErrorBarOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPlugin2._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPluginOne._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ForecastPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPluginFour._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // These six entries, from PieLayoutPlugin through BarRectangleLayoutPlugin, read the
        // defaultPlugin field rather than _defaultPlugin and take their flag from index 0 instead
        // of index 1.
        PluginRegistry.defaultPluginCollection.register(PieLayoutPlugin.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(SymbolAxisScalePlugin.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(PieLabelPlugin.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(PlotLayoutPlugin.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(SeriesLayoutPlugin.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(BarRectangleLayoutPlugin.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        // Each of the seven symbol definition builders, from the box builder through the X
        // builder, passes default(bool?) instead of a computed flag. Keep that argument when
        // adding another symbol builder to this run.
        PluginRegistry.defaultPluginCollection.register(BoxSymbolBuilder._boxSymbolDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(DashSymbolDefinitionBuilder._dashSymbolDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(DiamondSymbolDefinitionBuilder._diamondSymbolDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(DotSymbolDefinitionBuilder._dotSymbolDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(cmu._plusSymbolDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(TriangleSymbolDefinitionBuilder._triangleSymbolDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(XSymbolDefinitionBuilder._xSymbolDefinitionBuilder, default(Nullable<bool>));
        // SortPlugin reads _defaultPlugin but takes the index 0 flag. The sixteen entries after it
        // go back to the index 1 flag.
        PluginRegistry.defaultPluginCollection.register(SortPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(AnnotationPlugin2._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(SankeyRadialPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(AnnotationPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(AnnotationOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPlugin3._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // SankeyRadialLayoutPolicy is one of five entries created with new rather than read from a
        // static field. Each run of Register therefore passes a fresh instance here.
        PluginRegistry.defaultPluginCollection.register(new SankeyRadialLayoutPolicy(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPluginThree._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(SankeyPlugin2._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(SankeyPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(CustomLegendDefinitionBuilder._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OptionsLegendMergePlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(SeriesLegendMergePlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(MergeCandidatePlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(emo._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(LegendPluginInfo._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(LegendPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // These four entries, from PolygonalAxisDefinitionBuilder through
        // ExcelAxisLabelLayoutPolicy, all pass a null flag. The plugins just below go back to
        // index 1.
        PluginRegistry.defaultPluginCollection.register(PolygonalAxisDefinitionBuilder._defaultPolygonalAxisDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(TextAxisDefinitionBuilder._defaultTextAxisDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(ParallelRadialAxisBuilder._defaultParallelRadialAxisDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(ExcelAxisLabelLayoutPolicy.excelAxisLabelLayoutPolicy, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(FilteredSeriesPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(PieOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // Unlike the overlay entries on either side of it, CandlestickOverlayPlugin passes
        // default(bool?). If it is moved next to flagged entries, it must keep its own argument.
        PluginRegistry.defaultPluginCollection.register(CandlestickOverlayPlugin._defaultPlugin, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(HlocOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ParallelSymbolPlotPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayFormattingPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(dwz._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(DataBindingPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(CalculatedFieldPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(DataTransformPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(DataLabelPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ConnectorOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // The object registered here comes from a factory call made during Register, not from a
        // stored field. The same pattern appears for bfx, PlotPluginRegistry, PlotDefinitionChecks
        // (four times), CandlestickPluginFactory and PlotPluginFactory. An exception thrown by any
        // of these factories stops the remaining registrations.
        PluginRegistry.defaultPluginCollection.register(PluginProvider._buildPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(WaterfallPlugin2.defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ForwardFilterPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(RankflowPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // From ChartPlugin2 through DataLabelPlugin4, these ten entries read defaultPlugin and
        // take the index 0 flag.
        PluginRegistry.defaultPluginCollection.register(ChartPlugin2.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(DataLabelPlugin5.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(DataConverterPlugin.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(LegendLayerPlugin2.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(TrendlinePlugin2.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(exm.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(DataLabelPlugin3.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(exo.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        // ezp is registered twice: this static defaultPlugin with the index 0 flag, and a separate
        // new ezp() further down with a null flag. Two distinct ezp objects therefore reach
        // register.
        PluginRegistry.defaultPluginCollection.register(ezp.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(DataLabelPlugin4.defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(CoordinateSystemPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(MirrorTextCategoriesPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(SeriesOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(PointOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(dmx._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(bfx._buildPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        // These four entries construct new objects of ezp, ake, akd and WaterfallRule, and each
        // passes a null flag.
        PluginRegistry.defaultPluginCollection.register(new ezp(), default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(new ake(), default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(new akd(), default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(new WaterfallRule(), default(Nullable<bool>));
        // The line and radial axis definition builders pass a null flag, as the polygonal, text
        // and parallel radial builders above do. ParallelAxisBuilder further down passes the index
        // 1 flag instead.
        PluginRegistry.defaultPluginCollection.register(LineAxisDefinitionBuilder._defaultLineAxisDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(RadialAxisDefinitionBuilder._defaultRadialAxisDefinitionBuilder, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(PlotPluginRegistry._buildPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(TrendlinePlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlayPluginTwo._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(LineOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(AreaOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(BarOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ColumnOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ParallelAxisBuilder._defaultBuilder, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ParallelCoordinatePlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // Like ExcelAxisLabelLayoutPolicy earlier, ExcelAxisLabelExpandPolicy is read from a
        // static field and passes a null flag.
        PluginRegistry.defaultPluginCollection.register(ExcelAxisLabelExpandPolicy.excelAxisLabelExpandPolicy, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(CoordinateSystemDefinitionPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(CartesianChartPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(CartesianRadialPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(CartesianPolygonalPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(MirrorXyPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // PlotDefinitionChecks supplies four plot plugins through separate factory methods for
        // area, bar, line and scatter. Each call builds and registers its own object.
        PluginRegistry.defaultPluginCollection.register(PlotDefinitionChecks._buildAreaPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(PlotDefinitionChecks._buildBarPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(PlotDefinitionChecks._buildLinePlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(PlotDefinitionChecks._buildScatterPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(LegendLayerPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // DefaultLegendPlugin and PointSpacingPlugin take the index 0 flag while reading
        // _defaultPlugin, as SortPlugin and OverlapDataLabelPlugin do. The runs that read
        // defaultPlugin use index 0 too.
        PluginRegistry.defaultPluginCollection.register(DefaultLegendPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(PointSpacingPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(GenericDataLabelPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ChartPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(PointDataLabelPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OverlapDataLabelPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(0) != 0));
        PluginRegistry.defaultPluginCollection.register(LegendOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(emr._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(TreeMapPlotPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(PointVisibilityPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(CandlestickPluginFactory._buildPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ParallelChartPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(ParallelPlotPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(OhlcPriceOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(CandlestickOverlayPlugin2._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(HlocOverlayPlugin2._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        PluginRegistry.defaultPluginCollection.register(StyledOverlayPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // cfc.defaultPlugin is the last entry that passes a null flag. The two entries after it
        // take the index 1 flag.
        PluginRegistry.defaultPluginCollection.register(cfc.defaultPlugin, default(Nullable<bool>));
        PluginRegistry.defaultPluginCollection.register(DefaultAxisModelPlugin._defaultPlugin, new bool?(EmbeddedArrays.GetInt(1) != 0));
        // This is the final registration, so any code that needs the collection fully populated
        // must run only after Register returns.
        PluginRegistry.defaultPluginCollection.register(PlotPluginFactory._buildPlotPlugin(), new bool?(EmbeddedArrays.GetInt(1) != 0));
    }
}
