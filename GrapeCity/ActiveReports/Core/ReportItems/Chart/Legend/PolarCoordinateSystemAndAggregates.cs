/*
 * Maps chart points between Cartesian and polar coordinates for a polar plot area, and supplies
 * the aggregate functions that reduce lists of data items to one chart value. The polar view takes
 * its center and radius from the rectangle its layout policy returns during LayoutCore. Its point
 * conversions read that stored state, so they rely on layout or the setters having run first. The
 * aggregators are lazily created shared instances registered by key in DefaultAggregateFunctions.
 * Several fold nested item lists through AggregateReducer, and average, variance and standard
 * deviation are computed from other aggregators.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System;
    using System.Collections.Generic;
    using System.Runtime.CompilerServices;
    using Aggregate = GrapeCity.DataVisualization.Options.Aggregate;
    /// <summary>
    /// Polar view that keeps the center and radius found at layout and converts between plain
    /// points and radius/radian pairs around that center. Because center starts as null, _toPoint
    /// and _toPolar need LayoutCore or _setCenter to have run before they are called.
    /// </summary>
    class PolarCoordinateSystemView2<TDefinition> : PlotViewBase2<IPlotAreaView, TDefinition, IPlotListView>, IPolarCoordinateSystemView, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader, IPolarCoordinateSetter where TDefinition : IPolarCoordinateSystemDefinition {
        /// <summary>
        /// Distance from the center to the plot edge; seeded from EmbeddedArrays.GetDouble(0) and
        /// recomputed on every layout pass.
        /// </summary>
        double radius;
        /// <summary>
        /// Stays null until LayoutCore or _setCenter assigns it; the conversion methods read its x
        /// and y directly.
        /// </summary>
        IPoint2 center;
        public PolarCoordinateSystemView2(IPlotAreaView plotAreaView, TDefinition coordinateSystem) : base(plotAreaView, coordinateSystem) {
            this.radius = EmbeddedArrays.GetDouble(0);
            this.center = null;
        }
        /// <summary>
        /// The plot list is built around this view, so plots inside it can reach the polar
        /// conversion methods through it.
        /// </summary>
        protected override IPlotListView CreatePlotListView() {
            return new CoordinateSystemViewBase<ICoordinateSystemView>(this);
        }
        /// <summary>
        /// Asks the built-in layout builder collection for a policy, using the plot area option's
        /// plugins and the definition's plugin registry; when no builder supplies one, a new
        /// DefaultCoordinateSystemLayoutPolicy is used instead. A fresh lookup happens on each
        /// call.
        /// </summary>
        private ICoordinateSystemLayoutPolicy GetLayoutPolicy() {
            TDefinition coordinateSystem = this.definition;
            List<IPlugin> plugins = coordinateSystem._getPlotAreaOption().plugins;
            PluginRegistry pluginCollection = coordinateSystem._pluginCollection;
            ICoordinateSystemLayoutPolicy policy = CoordinateSystemLayoutCollection._defaultBuildInCoordinateSystemLayoutBuilderCollection()._coordinateSystemLayoutPolicy(this, plugins, pluginCollection);
            if (policy != null) {
                return policy;
            }

            return new DefaultCoordinateSystemLayoutPolicy();
        }
        public double _getRadius() {
            return this.radius;
        }
        public IPoint2 _getCenter() {
            return this.center;
        }
        /// <summary>
        /// Converts a polar pair to a point: the radian is shifted by the same offset
        /// _adjustPolarCoordinateRadian applies, then cos and sin of that angle, scaled by the
        /// radius, are added to the center's x and y.
        /// </summary>
        public IPoint2 _toPoint(IPolarPoint point) {
            double distance = point._radius;
            double angle = point._radian - MathHelper.PI / EmbeddedArrays.GetDouble(24);
            return GeometryFactory.buildPoint(distance * MathHelper.cos(angle) + this.center.x, distance * MathHelper.sin(new double?(angle)) + this.center.y);
        }
        /// <summary>
        /// Inverse of _toPoint: the radius is the Euclidean distance from the center, and the angle
        /// comes from atan2 of the offsets from the center.
        /// </summary>
        public IPolarPoint _toPolar(IPoint2 point) {
            double distance = MathHelper.sqrt(new double?((point.x - this.center.x) * (point.x - this.center.x) + (point.y - this.center.y) * (point.y - this.center.y)));
            double angle = MathHelper.atan2(new double?(point.y - this.center.y), new double?(point.x - this.center.x));
            // atan2 can return negative angles; these are lifted by EmbeddedArrays.GetDouble(24)
            // times PI so the result is non-negative before the offset is applied.
            if (angle < EmbeddedArrays.GetDouble(0)) {
                double current = angle;
                double turns = EmbeddedArrays.GetDouble(24);
                angle = current + (turns * MathHelper.PI);
            }
            double adjusted = angle;
            // Adding PI / EmbeddedArrays.GetDouble(24) cancels the subtraction in _toPoint, so a
            // point converted by _toPolar and back by _toPoint lands where it started.
            angle = adjusted + (MathHelper.PI / EmbeddedArrays.GetDouble(24));
            return (IPolarPoint)new PolarPoint2(distance, angle);
        }
        /// <summary>
        /// Applies only the angle offset that _toPoint uses, without converting to a point; the
        /// radius is copied unchanged into a new PolarPoint2.
        /// </summary>
        public IPolarPoint _adjustPolarCoordinateRadian(IPolarPoint point) {
            return (IPolarPoint)new PolarPoint2(point._radius, point._radian - MathHelper.PI / EmbeddedArrays.GetDouble(24));
        }
        /// <summary>
        /// Adds or subtracts HashHelper.TwoPi until the value lies in [0, TwoPi). For example,
        /// -1.5·TwoPi becomes -0.5·TwoPi on the first pass and 0.5·TwoPi on the second. A NaN input
        /// fails both comparisons and is returned as is.
        /// </summary>
        public double _normalizeRadian(double radian) {
            while (radian < EmbeddedArrays.GetDouble(0) || radian >= HashHelper.TwoPi) {
                if (radian < EmbeddedArrays.GetDouble(0)) {
                    double current = radian;
                    double fullTurn = HashHelper.TwoPi;
                    radian = current + fullTurn;
                }
                if (radian >= HashHelper.TwoPi) {
                    double current = radian;
                    double fullTurn = HashHelper.TwoPi;
                    radian = current - fullTurn;
                }
            }
            return radian;
        }
        /// <summary>
        /// Assigns only when the value differs; setting it has no effect beyond storing the value,
        /// and the next LayoutCore overwrites it.
        /// </summary>
        public void _setRadius(double value) {
            if (this.radius != value) {
                this.radius = value;
            }
        }
        /// <summary>
        /// Compares by reference, so a different point object with equal coordinates still replaces
        /// the stored one.
        /// </summary>
        public void _setCenter(IPoint2 value) {
            if (!object.ReferenceEquals(this.center, value)) {
                this.center = value;
            }
        }
        /// <summary>
        /// Lets the layout policy place the coordinate system in the given bounds, then derives the
        /// center and radius from the resulting plot logic rectangle.
        /// </summary>
        protected override void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context) {
            IRectangle plotRect = this.GetLayoutPolicy()._layoutCoordinateSystem(renderer, bounds, context, this)._plotLogicRect;
            this.center = plotRect.center;
            // Uses the smaller side so the circle fits inside the rectangle. For a 400 by 300
            // rectangle the radius is 300 / EmbeddedArrays.GetDouble(24).
            this.radius = MathHelper.min(plotRect.width, plotRect.height) / EmbeddedArrays.GetDouble(24);
            // Runs after center and radius are set, so anything the base layout calls on this view
            // sees the values for the current bounds.
            base.LayoutCore(renderer, bounds, context);
        }
    }

    /// <summary>
    /// Builds polar views for the coordinate system view registry; it keeps no state, so the shared
    /// Instance is enough.
    /// </summary>
    class PolarCoordinateSystemViewFactory : ICoordinateSystemViewBuilder {
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView plotAreaView, ICoordinateSystemDefinition coordinateSystem) {
            // The `as` cast means a definition that does not implement
            // IPolarCoordinateSystemDefinition is passed to the view as null.
            return (ICoordinateSystemView)new PolarCoordinateSystemView2<IPolarCoordinateSystemDefinition>(plotAreaView, coordinateSystem as IPolarCoordinateSystemDefinition);
        }

        public static readonly PolarCoordinateSystemViewFactory Instance = new PolarCoordinateSystemViewFactory();
    }

    /// <summary>
    /// Mutable radius/radian pair; clone produces an independent copy, since both fields are plain
    /// doubles.
    /// </summary>
    class PolarPoint2 : IPolarPoint, ICloneable<IPolarPoint>, IEqualityChecker<IPolarPoint> {
        double radius;
        double radian;
        public PolarPoint2(double radius, double radian) {
            this._radius = radius;
            this._radian = radian;
        }
        public double _radius {
            get {
                return this.radius;
            }
            set {
                this.radius = value;
            }
        }
        public double _radian {
            get {
                return this.radian;
            }
            set {
                this.radian = value;
            }
        }
        public IPolarPoint clone() {
            return (IPolarPoint)new PolarPoint2(this._radius, this._radian);
        }
        /// <summary>
        /// Uses exact double equality on both parts, so points that differ only by rounding, or
        /// that hold NaN, are not equal.
        /// </summary>
        public bool equalsWith(IPolarPoint other) {
            return this._radius == other._radius && this._radian == other._radian;
        }
    }

    /// <summary>
    /// Adds nothing to PlotViewBase2 beyond constraining the plot area, definition and plot list
    /// types and forwarding the constructor arguments.
    /// </summary>
    abstract class PolarCoordinateSystemBase<TPlotAreaView, TDefinition, TPlotListView> : PlotViewBase2<TPlotAreaView, TDefinition, TPlotListView> where TPlotAreaView : IPlotAreaView where TDefinition : ICoordinateSystemDefinition where TPlotListView : IPlotListView {
        public PolarCoordinateSystemBase(TPlotAreaView plotAreaView, TDefinition coordinateSystem) : base(plotAreaView, coordinateSystem) {
        }
    }

    /// <summary>
    /// Polar view without stored center, radius or conversion methods; it only supplies a plot list
    /// view built the same way as PolarCoordinateSystemView2's.
    /// </summary>
    class PolarCoordinateSystemDefaultView : PlotViewBase2<IPlotAreaView, ICoordinateSystemDefinition, IPlotListView>, IPolarCoordinateSystemDefaultView, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader {
        public PolarCoordinateSystemDefaultView(IPlotAreaView plotAreaView, ICoordinateSystemDefinition coordinateSystem) : base(plotAreaView, coordinateSystem) {
        }
        protected override IPlotListView CreatePlotListView() {
            return new CoordinateSystemViewBase<ICoordinateSystemView>(this);
        }
    }

    /// <summary>
    /// Registry mapping each Aggregate key to its aggregator. The shared instance comes from
    /// _getDefaultAggregateFunctions, though the public constructor also allows separate
    /// registries; the aggregators they hold are still the shared singletons.
    /// </summary>
    class DefaultAggregateFunctions {
        static DefaultAggregateFunctions instance;
        readonly BucketDictionary<Aggregate, IAggregator> aggregateFunctions;
        /// <summary>
        /// Synchronized on a static method locks on the type, so concurrent first calls create only
        /// one shared registry.
        /// </summary>
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static DefaultAggregateFunctions _getDefaultAggregateFunctions() {
            if (instance == null) {
                instance = new DefaultAggregateFunctions();
            }
            return instance;
        }
        public DefaultAggregateFunctions() {
            this.aggregateFunctions = this.CreateAggregateFunctions();
        }
        public IAggregator _getAggregateFunction(Aggregate aggregate) {
            return this.aggregateFunctions._get(aggregate);
        }
        public List<Aggregate> _getAggregateKeys() {
            return this.aggregateFunctions._keys;
        }
        /// <summary>
        /// Each entry pairs a key from EmbeddedArrays with the shared instance of its aggregator;
        /// the map is filled once per registry and never changed afterwards here.
        /// </summary>
        protected BucketDictionary<Aggregate, IAggregator> CreateAggregateFunctions() {
            var hashMap = new BucketDictionary<Aggregate, IAggregator>();

            // Basic aggregate function.
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(0), FirstValueAggregate._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(1), SumAggregate._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(2), CountNonNullAggregate._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(14), AverageAggregate._getDefaultAggregate());
            // Max and min are two separate MinMaxAggregate instances that differ only in the
            // comparer they hold.
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(19), MinMaxAggregate._getMaxAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(24), MinMaxAggregate._getMinAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(17), RangeAggregate._getDefaultAggregate());
            // StandardDeviationAggregate2 and VarianceAggregate2 are different classes from the
            // StandardDeviationAggregate and VarianceAggregate registered below, each under its
            // own key.
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(18), StandardDeviationAggregate2._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(31), VarianceAggregate2._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(57), StandardDeviationAggregate._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(6), VarianceAggregate._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(58), CountAggregate._getDefaultAggregate());
            hashMap._set((Aggregate)EmbeddedArrays.GetInt(59), DistinctCountAggregate._getDefaultAggregate());

            return hashMap;
        }
    }

    class AggregateReducer {
        /// <summary>
        /// Folds items left to right into the accumulator, descending depth first into any element
        /// that is itself an array. For items [a, [b, c], d] the selector sees a, b, c, d in that
        /// order, and the accumulator after b and c carries on into d.
        /// </summary>
        public static T _reduce<T>(List<object> items, IValueAccessor<ChartValue> accessor, ValueSelector<T> selector, T accumulator) {
            for (int i = EmbeddedArrays.GetInt(0); i < items.Count; i += EmbeddedArrays.GetInt(1)) {
                object element = ArrayExtensions.Get<object>(items, i);
                if (ArrayTypeChecks.isArray(element)) {
                    accumulator = _reduce<T>(ConvertHelper.asArray<object>(element), accessor, selector, accumulator);
                } else {
                    // Without an accessor the raw element is converted directly; with one, the
                    // accessor extracts the value from the element.
                    ChartValue value = accessor == null ? ValueConverter2.FromObject(element) : accessor._getValue(element);
                    accumulator = selector(accumulator, value);
                }
            }

            return accumulator;
        }
    }

    /// <summary>
    /// Average over items: the sum divided by the count of numeric items.
    /// </summary>
    class AverageAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null)
                instance = new AverageAggregate();

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            // When no item is numeric the method returns EmbeddedArrays.GetDouble(0) without
            // computing the sum or dividing.
            ChartValue count = NumericCountAggregate._getDefaultAggregate()._aggregate(items, accessor);
            if (count == (ChartValue)EmbeddedArrays.GetDouble(0))
                return (ChartValue)EmbeddedArrays.GetDouble(0);

            ChartValue sum = SumAggregate._getDefaultAggregate()._aggregate(items, accessor);
            return (ChartValue)((double)sum / (double)count);
        }
    }

    class MinMaxAggregate : IAggregator {
        static IAggregator maxAggregate;
        static IAggregator minAggregate;
        /// <summary>
        /// Returns true when its second argument should replace the first as the running extreme:
        /// IsLess for max, IsGreater for min.
        /// </summary>
        readonly ValueComparer comparer;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getMaxAggregate() {
            if (maxAggregate == null) {
                ValueComparer comparer = MinMaxAggregate.MinMaxComparers.MaxComparer;
                if (comparer == null) {
                    comparer = new ValueComparer(MinMaxAggregate.MinMaxComparers.Instance.IsLess);
                    MinMaxAggregate.MinMaxComparers.MaxComparer = comparer;
                }
                maxAggregate = new MinMaxAggregate(comparer);
            }

            return maxAggregate;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getMinAggregate() {
            if (minAggregate == null) {
                ValueComparer comparer = MinMaxAggregate.MinMaxComparers.MinComparer;
                if (comparer == null) {
                    comparer = new ValueComparer(MinMaxAggregate.MinMaxComparers.Instance.IsGreater);
                    MinMaxAggregate.MinMaxComparers.MinComparer = comparer;
                }
                minAggregate = new MinMaxAggregate(comparer);
            }

            return minAggregate;
        }
        public MinMaxAggregate(ValueComparer comparer) {
            this.comparer = comparer;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            // Starts from null, so the first non-null value becomes the running extreme; an input
            // with no non-null values yields null.
            return AggregateReducer._reduce<ChartValue>(items, accessor, this.SelectExtreme, null);
        }

        /// <summary>
        /// Selector that keeps or replaces the running extreme. Null values are skipped, and the
        /// decision depends on the type tags of the current and incoming values, looked up by
        /// resource key.
        /// </summary>
        ChartValue SelectExtreme(ChartValue current, ChartValue value) {
            if (value == null)
                return current;

            var other = value;
            // Date values are turned into their numeric valueOf form so they compare with numbers.
            if (ValueConverter2.IsDateValue(value))
                other = DataValueConverter._fromNumberOrNull(ValueConverter2.ToDate(value).valueOf());

            var prevValueType = NumberUtil.TypeOf(current);
            var otherType = NumberUtil.TypeOf(other);
            // The type tags are read before this check, but with no running value the incoming one
            // is taken whatever its type.
            if (current == null)
                return other;

            // Current of type 58506: keep it if the incoming type is neither 58506 nor 63133, or
            // if current is not NaN and the comparer declines. Otherwise take the incoming value,
            // so a NaN current is always replaced by an incoming value of an accepted type.
            if (prevValueType == ResourceStrings.LookupString("", 58506)) {
                if (
                    otherType != ResourceStrings.LookupString("", 58506) && otherType != ResourceStrings.LookupString("", 63133) ||
                    !NumberUtil.isNaN((double)current) && !this.comparer(current, other))
                    return current;

                return other;
            }

            // Current of type 63133 against an incoming 58506 value: current is stood in for by
            // EmbeddedArrays.GetDouble(1) when ToBool is true and by GetDouble(0) otherwise, and
            // the incoming value wins when the comparer agrees or the two are equal.
            if (prevValueType == ResourceStrings.LookupString("", 63133)) {
                if (otherType == ResourceStrings.LookupString("", 58506)) {
                    if (ValueConverter2.ToBool(current)) {
                        if (!this.comparer((ChartValue)EmbeddedArrays.GetDouble(1), other) && (ChartValue)EmbeddedArrays.GetDouble(1) != other)
                            return current;

                        return other;
                    }

                    if (!this.comparer((ChartValue)EmbeddedArrays.GetDouble(0), other) && (ChartValue)EmbeddedArrays.GetDouble(0) != other)
                        return current;

                    return other;
                }

                // Both values of type 63133: the comparer alone decides; any other incoming type
                // keeps the current value.
                if (otherType != ResourceStrings.LookupString("", 63133) || !this.comparer(current, other))
                    return current;

                return other;
            }

            // Both values of type 59766 are compared directly with the comparer.
            if (prevValueType == ResourceStrings.LookupString("", 59766) && otherType == ResourceStrings.LookupString("", 59766)) {
                if (!this.comparer(current, other))
                    return current;

                return other;
            }

            // For any other current type, an incoming 58506 or 63133 value replaces it without
            // comparison.
            if (otherType == ResourceStrings.LookupString("", 58506) || otherType == ResourceStrings.LookupString("", 63133))
                return other;

            // Incoming values of these four tags yield EmbeddedArrays.GetDouble(2) instead of
            // either operand; any remaining incoming type leaves the current value in place.
            if (
                otherType == ResourceStrings.LookupString("", 59766) || otherType == ResourceStrings.LookupString("", 63264) ||
                (otherType == ResourceStrings.LookupString("", 60910) || otherType == ResourceStrings.LookupString("", 60709)))
                return (ChartValue)EmbeddedArrays.GetDouble(2);

            return current;
        }
        [Serializable]
        sealed class MinMaxComparers {
            public static readonly MinMaxAggregate.MinMaxComparers Instance = new MinMaxAggregate.MinMaxComparers();
            public static ValueComparer MaxComparer;
            public static ValueComparer MinComparer;
            public MinMaxComparers() {
            }

            internal bool IsLess(ChartValue left, ChartValue right) {
                return left < right;
            }

            internal bool IsGreater(ChartValue left, ChartValue right) {
                return left > right;
            }
        }
    }

    /// <summary>
    /// Counts leaf items whose value is not null, descending into nested arrays.
    /// </summary>
    class CountNonNullAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null)
                instance = new CountNonNullAggregate();

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            // Builds the selector delegate on first use and keeps it in a static field for later
            // calls; the count starts at EmbeddedArrays.GetDouble(0).
            return (ChartValue)AggregateReducer._reduce<double?>(items, accessor, CountNonNullAggregate.CountNonNullDelegates.CountNonNullCache ?? (CountNonNullAggregate.CountNonNullDelegates.CountNonNullCache = new ValueSelector<double?>(CountNonNullAggregate.CountNonNullDelegates.Instance.CountNonNull)), EmbeddedArrays.GetDouble(0));
        }
        [Serializable]
        sealed class CountNonNullDelegates {
            public static readonly CountNonNullAggregate.CountNonNullDelegates Instance = new CountNonNullAggregate.CountNonNullDelegates();
            public static ValueSelector<double?> CountNonNullCache;
            public CountNonNullDelegates() {
            }

            internal double? CountNonNull(double? count, ChartValue value) {
                if (value != null) {
                    var current = count;
                    var step = EmbeddedArrays.GetDouble(1);
                    var next = current + step;
                    return next;
                }

                return count;
            }
        }
    }

    /// <summary>
    /// Counts distinct non-null values, with equality decided by the BucketDictionary keyed on
    /// ChartValue.
    /// </summary>
    class DistinctCountAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null)
                instance = new DistinctCountAggregate();

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            // Distinct keys are state tied to one call, so a new delegates object and dictionary
            // are made each time instead of a cached static delegate.
            var counter = new DistinctCountAggregate.DistinctCountDelegates();
            counter.distinctKeys = new BucketDictionary<ChartValue, int?>();

            return (ChartValue)AggregateReducer._reduce<double?>(items, accessor, counter.CountDistinct, EmbeddedArrays.GetDouble(0));
        }
        sealed class DistinctCountDelegates {
            public BucketDictionary<ChartValue, int?> distinctKeys;
            public DistinctCountDelegates() {
            }

            /// <summary>
            /// A value counts only the first time it is seen: for values 5, 5, 7, null the
            /// dictionary marks 5 and then 7, giving a count two steps above the seed.
            /// </summary>
            internal double? CountDistinct(double? count, ChartValue value) {
                int? seen;
                if (value != null) {
                    seen = this.distinctKeys._get(value);
                } else {
                    return count;
                }
                if (seen != EmbeddedArrays.GetInt(1)) {
                    this.distinctKeys._set(value, EmbeddedArrays.GetInt(1));
                } else {
                    return count;
                }
                {
                    var current = count;
                    var step = EmbeddedArrays.GetDouble(1);
                    var next = current + step;
                    return next;
                }
            }
        }
    }

    /// <summary>
    /// Counts items whose value is numeric by type tag, descending into nested arrays; average and
    /// variance use it as their divisor.
    /// </summary>
    class NumericCountAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null) {
                instance = new NumericCountAggregate();
            }

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            return (ChartValue)AggregateReducer._reduce<double?>(items, accessor, NumericCountAggregate.NumericCountDelegates.NumericCountCache ?? (NumericCountAggregate.NumericCountDelegates.NumericCountCache = new ValueSelector<double?>(NumericCountAggregate.NumericCountDelegates.Instance.CountNumeric)), EmbeddedArrays.GetDouble(0));
        }
        [Serializable]
        sealed class NumericCountDelegates {
            public static readonly NumericCountAggregate.NumericCountDelegates Instance = new NumericCountAggregate.NumericCountDelegates();
            public static ValueSelector<double?> NumericCountCache;
            public NumericCountDelegates() {
            }

            internal double? CountNumeric(double? count, ChartValue value) {
                // Type 63668 is counted only when not NaN, and type 62963 is counted
                // unconditionally; every other type leaves the count unchanged.
                if (NumberUtil.TypeOf(value) == ResourceStrings.LookupString("", 63668) && !NumberUtil.isNaN(value)) {
                    var current = count;
                    var step = EmbeddedArrays.GetDouble(1);
                    var next = current + step;
                    return next;
                }

                if (NumberUtil.TypeOf(value) == ResourceStrings.LookupString("", 62963)) {
                    var current = count;
                    var step = EmbeddedArrays.GetDouble(1);
                    var next = current + step;
                    return next;
                }

                return count;
            }
        }
    }

    /// <summary>
    /// Counts every leaf item, including those whose value is null.
    /// </summary>
    class CountAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null) {
                instance = new CountAggregate();
            }

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            return (ChartValue)AggregateReducer._reduce<double?>(items, accessor, CountAggregate.CountDelegates.CountCache ?? (CountAggregate.CountDelegates.CountCache = new ValueSelector<double?>(CountAggregate.CountDelegates.Instance.Increment)), EmbeddedArrays.GetDouble(0));
        }
        [Serializable]
        sealed class CountDelegates {
            public static readonly CountAggregate.CountDelegates Instance = new CountAggregate.CountDelegates();
            public static ValueSelector<double?> CountCache;
            public CountDelegates() {
            }

            /// <summary>
            /// Ignores the value and always steps the count, unlike CountNonNull and CountNumeric.
            /// </summary>
            internal double? Increment(double? count, ChartValue value) {
                {
                    var current = count;
                    var step = EmbeddedArrays.GetDouble(1);
                    var next = current + step;
                    return next;
                }
            }
        }
    }

    /// <summary>
    /// Returns the first non-null value found in depth-first order, or null when every value is
    /// null or the list is empty.
    /// </summary>
    class FirstValueAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null) {
                instance = new FirstValueAggregate();
            }

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            for (int i = EmbeddedArrays.GetInt(0); i < items.Count; i += EmbeddedArrays.GetInt(1)) {
                object element = ArrayExtensions.Get<object>(items, i);
                // A nested array that holds only null values does not stop the search; scanning
                // continues with the next element.
                if (ArrayTypeChecks.isArray(element)) {
                    ChartValue first = this._aggregate(ConvertHelper.asArray<object>(element), accessor);
                    if (first != null) {
                        return first;
                    }
                } else {
                    ChartValue value = accessor == null ? ValueConverter2.FromObject(element) : accessor._getValue(element);
                    if (value != null) {
                        return value;
                    }
                }
            }

            return null;
        }
    }

    /// <summary>
    /// Square root of the value from VarianceAggregate, so it follows the same rule of returning
    /// zero for inputs with too few numeric items.
    /// </summary>
    class StandardDeviationAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null)
                instance = new StandardDeviationAggregate();

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            return (ChartValue)MathHelper.sqrt(new double?((double)VarianceAggregate._getDefaultAggregate()._aggregate(items, accessor)));
        }
    }

    /// <summary>
    /// Variance computed as the mean of squares minus the squared average, with the numeric item
    /// count as the divisor.
    /// </summary>
    class VarianceAggregate : IAggregator {
        static IAggregator instance;
        [MethodImpl(MethodImplOptions.Synchronized)]
        public static IAggregator _getDefaultAggregate() {
            if (instance == null) {
                instance = new VarianceAggregate();
            }

            return instance;
        }

        public ChartValue _aggregate(List<object> items, IValueAccessor<ChartValue> accessor) {
            double count = (double)NumericCountAggregate._getDefaultAggregate()._aggregate(items, accessor);
            // A numeric count at or below EmbeddedArrays.GetDouble(1) returns
            // EmbeddedArrays.GetDouble(0) without computing the other aggregates.
            if (count <= EmbeddedArrays.GetDouble(1)) {
                return (ChartValue)EmbeddedArrays.GetDouble(0);
            }

            double sumOfSquares = (double)SumOfSquaresAggregate._getDefaultAggregate()._aggregate(items, accessor);
            double average = (double)AverageAggregate._getDefaultAggregate()._aggregate(items, accessor);
            // If, for items 1, 2, 3, SumOfSquaresAggregate yields 14 and the average is 2, the
            // result is 14 / 3 - 4, which is 2/3.
            return (ChartValue)(sumOfSquares / count - average * average);
        }
    }
}
