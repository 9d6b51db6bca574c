/*
 * Supplies a chart legend that maps an aggregated numeric field to color lightness and draws it as
 * a gradient bar. LegendDefinitionPlugin2 turns a field reference and plugin arguments into a
 * LightnessLegendDefinition, whose data model is a LightnessLegendModel, and LegendPlugin2 later
 * builds a LightnessLegendView for such a model. Before any value can be mapped,
 * LightnessLegendPoints.PrepareLayout scans the plot's points, rounds the observed range outward
 * to tick multiples and stores it as the model's minimum and maximum. Until that has run,
 * _getLightnessByPoint returns null. The view lays out a GradientBarLayout whose rectangle is
 * filled between the model's two lightness bounds. AnnotationLegendAdapter separately exposes an
 * annotation option's position and placement.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class LegendPlugin2 : ILegendViewBuilder, IInterfaceQueryable, IPluginInfo {
        private string nameField;
        private string typeField;
        private double priorityField;
        /// <summary>
        /// Name, type and priority are fixed here from resource lookups and an embedded constant;
        /// their setters are private, so they never change afterwards.
        /// </summary>
        public LegendPlugin2() {
            name = ResourceStrings.LookupString("", 60049);

            priority = EmbeddedArrays.GetDouble(1);

            type = ResourceStrings.LookupString("", 60835);

        }
        /// <summary>
        /// Builds a view only when all four checks pass: the legend is available, it has the
        /// expected legend type and visual type, and its model is a LightnessLegendModel. Any other
        /// legend gets null.
        /// </summary>
        public ILegendView _buildLegendView(IChartPlot plot, ILegend legend) {
            if (legend._getAvailable() && LegendHelper._isType(legend, new System.Nullable<GrapeCity.DataVisualization.Options.LegendType>((GrapeCity.DataVisualization.Options.LegendType)EmbeddedArrays.GetInt(24))) && (int)legend._visualType() == EmbeddedArrays.GetInt(2) && legend is LightnessLegendModel) {
                return new LightnessLegendView(plot, legend as LightnessLegendModel);
            }
            return null;
        }
        public string name {
            get {
                return nameField;
            }
            private set {
                nameField = value;
            }
        }
        public string type {
            get {
                return typeField;
            }
            private set {
                typeField = value;
            }
        }
        public double priority {
            get {
                return priorityField;
            }
            private set {
                priorityField = value;
            }
        }
        /// <summary>
        /// Answers interface queries with this instance for either of two looked-up names, and with
        /// null for anything else.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName) {
            if (interfaceName == ResourceStrings.LookupString("", 63482) || interfaceName == ResourceStrings.LookupString("", 62155)) {
                return this;
            }
            return null;
        }
        /// <summary>
        /// Shared instance, created once when the type is initialized.
        /// </summary>
        public static readonly LegendPlugin2 defaultPlugin = new LegendPlugin2();
    }
    /// <summary>
    /// Measures, places and draws a single rectangle whose fill runs from minLightness to
    /// maxLightness along the legend's orientation.
    /// </summary>
    internal class GradientBarLayout : LegendStyleBase {
        private readonly double minLightness;
        private readonly double maxLightness;
        /// <summary>
        /// Stays null until OnLayoutComplete runs; DrawContent relies on that to skip drawing
        /// before layout.
        /// </summary>
        private IRectangleShape rectangle;
        public GradientBarLayout(ILegendView legendView, double min, double max) : base(legendView) {
            minLightness = min;

            maxLightness = max;

        }
        /// <summary>
        /// The bar's size scales with the label font: the height of one measured line is multiplied
        /// by two embedded factors to give length and thickness. The orientation decides whether
        /// length becomes the width or the height. The begin/restore pair keeps the label style
        /// applied for measuring from leaking into later drawing.
        /// </summary>
        protected override IMeasureResult MeasureDefault(IChartRenderer renderer, ISize availableSize) {
            renderer.beginTransform();
            StyleBuilder._applyAllStyle(renderer, BuildLabelStyle());
            double lineHeight = renderer.measureSingleLineString(ResourceStrings.LookupString("", 61623)).height;
            renderer.restoreTransform();
            GrapeCity.DataVisualization.Chart.Orientation orientation = _getLegendView()._orientation();
            double length = lineHeight * EmbeddedArrays.GetDouble(34);
            double thickness = lineHeight * EmbeddedArrays.GetDouble(28);
            if ((int)orientation == EmbeddedArrays.GetInt(1)) {
                return new MeasureResult(GeometryFactory.buildSize(length, thickness));
            }
            return new MeasureResult(GeometryFactory.buildSize(thickness, length));
        }
        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle bounds, IRenderContext context) {
            // Re-measures against the bounds' size rather than using the full bounds, so the
            // rectangle keeps its measured size and is anchored at the bounds' top-left corner.
            ISize size = _measure(renderer, bounds.size).Size;
            rectangle = new RectangleShape(bounds.left, bounds.top, size.width, size.height, BuildRectangleStyle(), null, null);
        }
        protected override void DrawContent(IChartRenderer renderer, IRenderContext context) {
            if (rectangle == null) {
                return;
            }
            rectangle.Draw(renderer);
        }
        /// <summary>
        /// The stroke uses the same icon color as the fill source, so the outline matches the bar.
        /// </summary>
        private IStyle2 BuildRectangleStyle() {
            IStyle2 style = StyleBuilder._buildStyle(default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<double>), null, default(System.Nullable<bool>));
            IColor color = GetIconColor();
            style.strokeWidth = new System.Nullable<double>(EmbeddedArrays.GetDouble(0));
            style.stroke = color;
            style.fill = BuildFill(color);
            return style;
        }
        /// <summary>
        /// Only solid colors become a lightness gradient; any other color kind is returned
        /// unchanged and fills the bar as is.
        /// </summary>
        private IColor BuildFill(IColor color) {
            if (color is ISolidColor) {
                return ColorBuilder._buildLinearGradientColorByLightnessRange(color as ISolidColor, minLightness, maxLightness, _getLegendView()._orientation());
            }
            return color;
        }
    }
    internal class LightnessLegendView : ViewBase<LightnessLegendModel> {
        public LightnessLegendView(IChartPlot plot, LightnessLegendModel legendModel) : base(plot, legendModel) {
        }
        /// <summary>
        /// The content pairs the legend axis with a gradient bar built from the model's lightness
        /// bounds, so both reflect the same model.
        /// </summary>
        protected override ILegendContentView CreateContentView() {
            return new LegendAxisContent(this, new GradientBarLayout(this, model._minLightness, model._maxLightness));
        }
        protected override void RenderContent(IChartRenderer renderer, IRenderContext context) {
            _contentView()._render(renderer, context);
        }
    }
    /// <summary>
    /// Holds the value range (minimum, maximum) and the lightness range (minLightness,
    /// maxLightness) and maps point values linearly from the first to the second.
    /// </summary>
    internal class LightnessLegendModel : LegendBase<IAggregateNumberFieldLegendEncoding>, ILightnessEncodingModel, ILegend, IInterfaceQueryable {
        private System.Nullable<double> maximum;
        private System.Nullable<double> minimum;
        private double minLightness;
        private double maxLightness;
        /// <summary>
        /// Nullable and publicly settable; LightnessLegendPoints.PrepareLayout writes both bounds,
        /// and mapping is refused while either is null.
        /// </summary>
        public System.Nullable<double> _maximum {
            get {
                return maximum;
            }
            set {
                maximum = value;
            }
        }
        public System.Nullable<double> _minimum {
            get {
                return minimum;
            }
            set {
                minimum = value;
            }
        }
        public double _minLightness {
            get {
                return minLightness;
            }
            private set {
                minLightness = value;
            }
        }
        public double _maxLightness {
            get {
                return maxLightness;
            }
            private set {
                maxLightness = value;
            }
        }
        /// <summary>
        /// Each lightness bound falls back to an embedded default when the option leaves it null.
        /// </summary>
        public LightnessLegendModel(IAggregateNumberFieldLegendEncoding encoding, LightnessOption option) : base(encoding) {
            _minLightness = HashHelper._toNonNullNumber(option.minLightness, EmbeddedArrays.GetDouble(39));
            _maxLightness = HashHelper._toNonNullNumber(option.maxLightness, EmbeddedArrays.GetDouble(44));
        }
        protected override ILegendInitializer CreateInitializer() {
            return new LightnessLegendPoints(this, owner);
        }
        /// <summary>
        /// Returns null when there is no owner encoding, when the point's aggregate value is null
        /// or NaN, or when either range bound is still unset.
        /// </summary>
        public System.Nullable<double> _getLightnessByPoint(IPointView2 point) {
            if (owner == null) {
                return default;
            }
            System.Nullable<double> c = (System.Nullable<double>)point._getAggregateValue(owner._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), new System.Nullable<GrapeCity.DataVisualization.Options.Aggregate>(owner._getAggregateFieldLegendEncodingDefinition()._aggregate));
            if (c != null && !NumberUtil.isNaN(c)) {
                if (_minimum != null && _maximum != null) {
                    double v = (double)c.Value;
                    double low = (double)_minimum.Value;
                    double high = (double)_maximum.Value;
                    double min = _minLightness;
                    // Linear interpolation: for v=30, range 0..100 and lightness 0.2..0.8 this
                    // gives 30/100 × 0.6 + 0.2 = 0.38. Values outside the range give lightness
                    // outside the bounds, since nothing clamps them.
                    return new System.Nullable<double>((v - low) / (high - low) * (_maxLightness - min) + min);
                }
            }
            return default;
        }
    }
    /// <summary>
    /// Computes the value range for a LightnessLegendModel from the plot's data points before the
    /// legend is laid out.
    /// </summary>
    internal class LightnessLegendPoints : LegendBase2<LightnessLegendModel, IAggregateNumberFieldLegendEncoding> {
        public LightnessLegendPoints(LightnessLegendModel legendModel, IAggregateNumberFieldLegendEncoding encoding) : base(legendModel, encoding) {
        }
        protected override void PrepareLayout(IChartPlot plot) {
            var option = plot._getDefinition()._plotAreaOption;
            var plugins = option.plugins;
            var dataPoints = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(legendDataSource, plugins, plot._getDefinition()._pluginCollection)._getPointViews(plot, legendDataSource);
            // Starts from embedded seed values; a seed stays in place if no point's value goes
            // beyond it, because only non-null, non-NaN values can widen the range.
            double max = EmbeddedArrays.GetDouble(55), min = EmbeddedArrays.GetDouble(31);
            foreach (var point in dataPoints) {
                // Reads each point's aggregate with the same field and aggregate that the model
                // later uses to map points, so the range and the mapping agree.
                System.Nullable<double> v = (System.Nullable<double>)point._getAggregateValue(plotDefinition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), new System.Nullable<GrapeCity.DataVisualization.Options.Aggregate>(plotDefinition._getAggregateFieldLegendEncodingDefinition()._aggregate));
                if (v != null && !NumberUtil.isNaN(v)) {
                    if (min > v) {
                        min = (double)v.Value;
                    }

                    if (max < v) {
                        max = (double)v.Value;
                    }
                }
            }

            // The tick count passed on is the number of all points, including those whose value
            // was skipped as null or NaN.
            var range = ComputeRange(min, max, dataPoints.Count);
            legendDataSource._maximum = new System.Nullable<double>(ArrayExtensions.Get(range, EmbeddedArrays.GetInt(1)));
            legendDataSource._minimum = new System.Nullable<double>(ArrayExtensions.Get(range, EmbeddedArrays.GetInt(0)));
        }
        /// <summary>
        /// Rounds high up and low down to multiples of the tick. For example, tick 5, low 3 and
        /// high 17 give floor(0.6)×5 = 0 and ceil(3.4)×5 = 20, so the range is 0..20.
        /// </summary>
        private System.Collections.Generic.List<double> ComputeRange(double low, double high, double count) {
            double tick = ComputeTickSize(low, high, count);
            var max = MathHelper.ceil(new System.Nullable<double>(high / tick)) * tick;
            var min = MathHelper.floor(new System.Nullable<double>(low / tick)) * tick;
            // When both bounds round to the same multiple, it is widened by one tick each way.
            // With low and high both 10 and tick 10, the range becomes 0..20, so the interpolation
            // never divides by a zero span.
            if (min == max) {
                return new System.Collections.Generic.List<double>(){min - tick, max + tick};
            }
            return new System.Collections.Generic.List<double>(){min, max};
        }
        /// <summary>
        /// The raw tick is the span divided by count; when it equals the embedded constant, the
        /// high value is used instead.
        /// </summary>
        private double ComputeTickSize(double low, double high, double count) {
            double tickSize = (high - low) / count;
            if (tickSize == EmbeddedArrays.GetDouble(0)) {
                tickSize = high;
            }

            // The scale is the embedded base raised to floor(log10(tickSize)), which gives the
            // order of magnitude of the raw tick.
            double scale = MathHelper.pow(new System.Nullable<double>((double)EmbeddedArrays.GetInt(6)), new System.Nullable<double>(MathHelper.floor(new System.Nullable<double>(MathHelper.log(new System.Nullable<double>(tickSize)) / MathHelper.LN10))));
            var result = scale;
            // The ratio of the raw tick to its scale picks a multiplier. Thresholds are checked
            // from largest to smallest, so only the first match applies; if none match, the scale
            // itself is the tick.
            double error = tickSize / scale;
            if (error >= MathHelper.sqrt(EmbeddedArrays.GetInt(73))) {
                result *= EmbeddedArrays.GetDouble(29);
            } else if (error >= MathHelper.sqrt(EmbeddedArrays.GetInt(6))) {
                result *= EmbeddedArrays.GetDouble(28);
            } else if (error >= MathHelper.sqrt(EmbeddedArrays.GetInt(1))) {
                result *= EmbeddedArrays.GetDouble(24);
            }

            return result;
        }
        /// <summary>
        /// Layout only applies the adopter; all range work happens earlier in PrepareLayout.
        /// </summary>
        protected override void ApplyLayout(IChartPlot plot) {
            ApplyAdopter(plot);
        }
    }
    internal class LightnessLegendDefinition : AggregateNumberFieldLegendItemBase {
        private LightnessOption argumentsOption;
        /// <summary>
        /// The visual type is fixed from an embedded constant, so every definition of this class
        /// reports the same visual type.
        /// </summary>
        public LightnessLegendDefinition(IPlotDefinition plotDefinition, GrapeCity.DataVisualization.Options.LegendType legendType, INumberFieldEncoding encoding, LightnessOption option) : base(plotDefinition, legendType, (GrapeCity.DataVisualization.Chart.LegendVisualType)EmbeddedArrays.GetInt(2), encoding) {
            _argumentsOption = option;
        }
        public LightnessOption _argumentsOption {
            get {
                return argumentsOption;
            }
            private set {
                argumentsOption = value;
            }
        }
        /// <summary>
        /// Each call builds a new model from this definition and its stored option.
        /// </summary>
        public override ILegend _createDataModel() {
            return new LightnessLegendModel(this, _argumentsOption);
        }
    }
    internal class LegendDefinitionPlugin2 : LegendDefinitionBuilder, IPluginInfo, IInterfaceQueryable {
        private string nameField;
        private string typeField;
        private double priorityField;
        public LegendDefinitionPlugin2() {
            name = ResourceStrings.LookupString("", 63735);

            priority = EmbeddedArrays.GetDouble(1);

            type = ResourceStrings.LookupString("", 61164);

        }
        /// <summary>
        /// Returns null unless the legend type resolves, equals one embedded type and the field
        /// reference names a field; it also returns null when no number field definition can be
        /// built from that field.
        /// </summary>
        public override ILegendDefinition2 _buildLegendDefinition(IPlotDefinition plotDefinition, IFieldRef fieldRef, IPlugin plugin) {
            var resolvedType = ResolveLegendType(fieldRef);
            if (resolvedType == null) {
                return null;
            }

            var legendType = resolvedType.Value;
            if ((int)legendType == EmbeddedArrays.GetInt(24) && fieldRef.@field != null) {
                var channelProps = (object)fieldRef as LightnessEncoding;
                var fieldDefinition = DataFieldDefinitionFactory._buildNumberDataFieldDefinition(channelProps.@field, plotDefinition._dataSchema, channelProps.label);
                if (fieldDefinition != null) {
                    // A plugin's arguments are used directly when they already are a
                    // LightnessOption. Otherwise their raw option, or null when there are no
                    // arguments, is wrapped in a new LightnessOptions that carries strict mode if
                    // the arguments provide it.
                    IChartOption arguments = plugin != null ? plugin.arguments : null;
                    System.Nullable<bool> strictMode = arguments is IStrictModeOption ? ((IStrictModeOption)(object)arguments)._strictMode : (System.Nullable<bool>)null;
                    LightnessOption option = !(arguments is LightnessOption) ? new LightnessOptions(arguments == null ? default(System.Nullable<System.Text.Json.JsonElement>) : arguments.option(), strictMode) : (object)arguments as LightnessOption;
                    // When the encoding gives no aggregate, an embedded default aggregate is used.
                    return new LightnessLegendDefinition(plotDefinition, legendType, new AggregateFieldSource(fieldDefinition, EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.Aggregate>(channelProps.aggregate, (GrapeCity.DataVisualization.Options.Aggregate)EmbeddedArrays.GetInt(0)), null), option);
                }
            }
            return null;
        }
        public string name {
            get {
                return nameField;
            }
            private set {
                nameField = value;
            }
        }
        public string type {
            get {
                return typeField;
            }
            private set {
                typeField = value;
            }
        }
        public double priority {
            get {
                return priorityField;
            }
            private set {
                priorityField = value;
            }
        }
        /// <summary>
        /// Same pattern as LegendPlugin2: this instance for two looked-up names, null otherwise.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string interfaceName) {
            if (interfaceName == ResourceStrings.LookupString("", 57466) || interfaceName == ResourceStrings.LookupString("", 62484)) {
                return this;
            }
            return null;
        }
        /// <summary>
        /// Shared instance, created once when the type is initialized.
        /// </summary>
        public static readonly LegendDefinitionPlugin2 defaultPlugin = new LegendDefinitionPlugin2();
    }
    /// <summary>
    /// Presents an AnnotationOption as a position model; position and placement are read from the
    /// option on every access.
    /// </summary>
    internal class AnnotationLegendAdapter : IInterfaceQueryable, IAnnotationPositionModel {
        private readonly AnnotationOption annotationOption;
        public GrapeCity.DataVisualization.Options.AnnotationPosition position {
            get {
                return annotationOption.position;
            }
        }
        public GrapeCity.DataVisualization.Options.Placement placement {
            get {
                return annotationOption.placement;
            }
        }
        public AnnotationLegendAdapter(AnnotationOption option) {
            annotationOption = option;
        }
        /// <summary>
        /// Answers only one looked-up interface name with this instance; every other name gets
        /// null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName) {
            if (interfaceName == ResourceStrings.LookupString("", 58990)) {
                return this;
            }
            return null;
        }
    }
}
