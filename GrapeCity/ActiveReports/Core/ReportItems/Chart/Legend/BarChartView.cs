/*
 * Works out bar geometry for a bar plot view in cartesian, radial or polygonal axis mode: bar
 * width, separate top and bottom widths for funnel shapes, overlap, which cluster each series
 * belongs to, axis padding and radial offsets. Each width-like setting is looked up in the
 * plot-level bar option first and then in the global bar option, clamped, and in most cases cached
 * on first use. _barWidth is built on _barBottom, _barTop and _isFunnel. _analysisClusterGroups
 * stores a cluster name and a bar index on each unfiltered series view, and _initAxis and
 * _getStackedValueByPoint later read those back. LayoutCore builds the point space policy before
 * running the base layout, and stacked values are collected only the first time they are
 * requested.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class BarChartView<TCoordinateView, TDefinition> : CartesianPlotBase3<TCoordinateView, TDefinition, CartesianGroupView>, CartesianPlotView3, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, ISwapAxesProvider, IAxisModeProvider, BarPlotView where TCoordinateView : ICoordinateSystemHostView where TDefinition : SeriesDefinition {
        /// <summary>
        /// Sets every cache and lazily built field to null so that each getter computes its value
        /// on first use. Apart from the stacked values, nothing in this class clears these caches
        /// again, so each one keeps its first value for the life of the view.
        /// </summary>
        public BarChartView(TCoordinateView coordinateView, TDefinition definition, CartesianPlotDataModel dataModel) : base(coordinateView, definition, dataModel) {
            barWidthCache = (System.Nullable<double>) null;
            barBottomCache = (System.Nullable<double>) null;
            barTopCache = (System.Nullable<double>) null;
            barOverlapCache = (System.Nullable<double>) null;
            stackedValues = null;
            pointSpacePolicy = null;
        }

        /// <summary>
        /// Each group of series gets a PointLabelFactory that is bound to this view and to the
        /// group's data.
        /// </summary>
        protected override CartesianGroupView CreateSeriesView(CartesianGroupData groupData, int index) => new PointLabelFactory<TDefinition, BarChartView<TCoordinateView, TDefinition>>(this, groupData);

        /// <summary>
        /// Bar-specific label rendering is used only in cartesian mode. Radial and polygonal modes
        /// fall back to the polar label renderer, which is created without a reference to this
        /// view.
        /// </summary>
        public override IRenderableList _getDataLabelsRender() {
            if (_getAxisMode ( ) == GrapeCity.DataVisualization.Options.AxisMode.Cartesian) {
                return new BarDataLabelsRender ( this ) ;
            }
            return new PolarDataLabelsRender ( ) ;
        }

        /// <summary>
        /// Returns null until LayoutCore has run at least once, because the constructor clears the
        /// policy and only LayoutCore assigns it.
        /// </summary>
        public IDonutGeometry _getPointSpacePolicy() => pointSpacePolicy;

        public PlotBarOption _plotBarOption() => _definition._plotConfigOption.bar;

        public IFunnelBar _globalBarOption() => _definition._getDvConfigOption().bar;

        /// <summary>
        /// Finds the base bar width. A funnel with an explicit funnel type starts from no width,
        /// and every other case starts from the larger of the bottom and top widths. That start
        /// value is then combined with a configured width, which is taken from the plot option if
        /// it has one and otherwise from the global option, never from both. The width-option
        /// policy chosen from the plugins produces the final value, and that value is cached.
        /// </summary>
        public double _barWidth() {
            if (barWidthCache.HasValue) {
                return barWidthCache.Value;
            }
            IFunnelBar globalOption = _globalBarOption();
            PlotBarOption plotOption = _plotBarOption();
            System.Nullable<double> width;
            // _isFunnel itself reads _barBottom and _barTop, so those caches are filled here as
            // well.
            if (_isFunnel() && globalOption != null && globalOption.funnelType != GrapeCity.DataVisualization.Options.FunnelType.None) {
                width = default(System.Nullable<double>);
            } else {
                width = new System.Nullable<double> ( MathHelper.MaxOf ( _barBottom() , _barTop() ) ) ;
            }
            // A NaN plot width counts as not set, which lets the global width take over.
            if (plotOption != null && plotOption.width.HasValue && !NumberUtil.isNaN(plotOption.width)) {
                width = new System.Nullable<double> ( MathHelper.max ( new System.Nullable<double> [] { plotOption.width, width } ) );
            } else if (globalOption != null && globalOption.width.HasValue && !NumberUtil.isNaN(globalOption.width)) {
                width = new System.Nullable<double> ( MathHelper.max ( new System.Nullable<double> [] { globalOption.width, width } ) ) ;
            }
            // The policy is picked from the plugin list every time, but it is only reached when
            // the cache is empty, so in practice it runs once per view.
            IBarWidthOptionPolicy policy = BarWidthOptionPolicyRegistry._defaultBuildInBarWidthOptionPolicyBuilders ( )._barWidthOptionPolicy ( _definition._plotConfigOption.plugins , _definition._pluginCollection );
            barWidthCache = new System.Nullable<double> ( policy.buildBarWidthOption ( this , width ) );
            return barWidthCache.Value;
        }

        /// <summary>
        /// The bottom width is taken from the first value that is set, in this order: plot
        /// bottomWidth, global bottomWidth, plot width, global width. A value outside 0 to 1 is
        /// clamped, so 1.4 becomes 1.0 and -0.2 becomes 0.0. When nothing is set, or the result is
        /// NaN, a built-in default is cached instead.
        /// </summary>
        public double _barBottom() {
            if (barBottomCache.HasValue) {
                return barBottomCache.Value;
            }
            IFunnelBar globalOption = _globalBarOption();
            PlotBarOption plotOption = _plotBarOption();
            System.Nullable<double> width = plotOption?.bottomWidth;
            if (!width.HasValue) {
                width = globalOption?.bottomWidth;
            }
            if (!width.HasValue) {
                width = plotOption?.width;
            }
            if (!width.HasValue) {
                width = globalOption?.width;
            }
            if (!width.HasValue || NumberUtil.isNaN(width)) {
                barBottomCache = new System.Nullable<double> ( EmbeddedArrays.GetDouble ( 56 ) ) ;
            } else {
                if (width.Value > 1.0) {
                    width = new System.Nullable<double>(1.0);
                }
                if (width.Value < 0.0) {
                    width = new System.Nullable<double>(0.0);
                }
                barBottomCache = new System.Nullable<double> ( width.Value ) ;
            }
            return barBottomCache.Value;
        }

        /// <summary>
        /// Follows the same lookup order, clamping and default as _barBottom, but uses topWidth.
        /// Because both fall back to the same shared width and default, the top and bottom widths
        /// differ only when a bottomWidth or topWidth is set explicitly.
        /// </summary>
        public double _barTop() {
            if (barTopCache.HasValue) {
                return barTopCache.Value;
            }
            IFunnelBar globalOption = _globalBarOption();
            PlotBarOption plotOption = _plotBarOption();
            System.Nullable<double> width = plotOption?.topWidth;
            if (!width.HasValue) {
                width = globalOption?.topWidth;
            }
            if (!width.HasValue) {
                width = plotOption?.width;
            }
            if (!width.HasValue) {
                width = globalOption?.width;
            }
            if (!width.HasValue || NumberUtil.isNaN(width)) {
                barTopCache = new System.Nullable<double> ( EmbeddedArrays.GetDouble ( 56 ) ) ;
            } else {
                if (width.Value > 1.0) {
                    width = new System.Nullable<double>(1.0);
                }
                if (width.Value < 0.0) {
                    width = new System.Nullable<double>(0.0);
                }
                barTopCache = new System.Nullable<double> ( width.Value ) ;
            }
            return barTopCache.Value;
        }

        /// <summary>
        /// Unlike the other settings, the neck height is not cached and not clamped. It is looked
        /// up again on every call, and when neither option sets it, or it is NaN, the result is 0.
        /// </summary>
        public double _neckHeight() {
            IFunnelBar globalOption = _globalBarOption();
            PlotBarOption plotOption = _plotBarOption();
            System.Nullable<double> height = plotOption?.neckHeight;
            if (!height.HasValue) {
                height = globalOption?.neckHeight;
            }
            if (!height.HasValue || NumberUtil.isNaN(height)) {
                return 0.0;
            }
            return height.Value;
        }

        /// <summary>
        /// Overlap is taken from the plot option and then from the global option, and clamped to
        /// the range -1 to 1. When it is missing or NaN the cached value is 0, which means no
        /// overlap. _getWidth calls this twice for every width it computes, so the cache avoids
        /// repeating the option lookup.
        /// </summary>
        public double _barOverlap() {
            if (barOverlapCache.HasValue) {
                return barOverlapCache.Value;
            }
            IFunnelBar globalOption = _globalBarOption();
            PlotBarOption plotOption = _plotBarOption();
            System.Nullable<double> overlap = plotOption?.overlap;
            if (!overlap.HasValue) {
                overlap = globalOption?.overlap;
            }
            if (!overlap.HasValue || NumberUtil.isNaN(overlap)) {
                barOverlapCache = new System.Nullable<double> ( 0.0 ) ;
            } else {
                if (overlap.Value > 1.0) {
                    overlap = new System.Nullable<double>(1.0);
                }
                if (overlap.Value < -1.0) {
                    overlap = new System.Nullable<double>(-1.0);
                }
                barOverlapCache = new System.Nullable<double> ( overlap.Value ) ;
            }
            return barOverlapCache.Value;
        }

        /// <summary>
        /// Does not clear the dictionary it is given. It only passes it on to
        /// _analysisClusterGroups, so entries already in it keep their indexes.
        /// </summary>
        public void _resetClusterGroups(BucketDictionary<string, BucketDictionary<string, double>> clusterGroups) => _analysisClusterGroups ( clusterGroups ) ;

        /// <summary>
        /// Assigns clusters. Each unfiltered series goes into a bucket named by GetClusterName,
        /// which is the empty string when no configured group matches. Within a bucket, a key built
        /// from the series keeps the index it first received, and each new key takes the bucket's
        /// current size as its index. For example, keys "a", "b", "a" get the indexes 0, 1, 0.
        /// </summary>
        public void _analysisClusterGroups(BucketDictionary<string, BucketDictionary<string, double>> clusterGroups) {
            System.Collections.Generic.List < IPlugin > plugins = _definition._plotConfigOption.plugins ;
            PluginRegistry pluginCollection = _definition._pluginCollection ;
            var buildInClusterKeyBuilders = ClusterKeyBuilderRegistry._defaultBuildInClusterKeyBuilders ( )._clusterKeyBuilders ( plugins , pluginCollection ) ;
            // The cluster-key builders are asked in order, and the first one that returns a
            // non-null key wins. If none does, the series gets no key.
            var buildClusterKey = ( System.Func<BarPlotView , SeriesData , string> ) ( ( plotView , seriesData ) => {
                foreach (var builder in buildInClusterKeyBuilders) {
                    string key = builder._buildClusterKey ( plotView , seriesData , _getAxisMode ( ) ) ;
                    if (key != null) {
                        return key ;
                    }
                }
                return null ;
            } ) ;
            foreach (var groupView in GetGroupViews ( )) {
                foreach (var seriesView in groupView._getCartesianSeriesViews ( )) {
                    if (seriesView._isFiltered ( )) {
                        continue ;
                    }
                    var model = seriesView._getCartesianSeriesDataModel ( ) ;
                    var clusterName = GetClusterName ( model ) ;
                    BucketDictionary<string, double> cluster ;
                    if ((clusterGroups._has ( clusterName ))) {
                        cluster = clusterGroups._get ( clusterName ) ;
                    }else {
                        // The bucket is created and stored even when the series later turns out to
                        // have no key, so an empty cluster can still appear in the dictionary.
                        cluster = new BucketDictionary<string, double> ( ) ;
                        clusterGroups._set ( clusterName , cluster ) ;
                    }
                    var key = buildClusterKey ( this , model ) ;
                    // A series without a key keeps whatever cluster and bar index it already had,
                    // because nothing is set on it here.
                    if (key != null) {
                        double index ;
                        if ((cluster._has ( key ))) {
                            index = cluster._get ( key ) ;
                        }else {
                            index = cluster._size ;
                            cluster._set ( key , index ) ;
                        }
                        (seriesView as CartesianSeriesView )._setCluster ( clusterName ) ;
                        (seriesView as CartesianSeriesView )._setBarIndexInCluster ( index ) ;
                    }
                }
            }
        }

        /// <summary>
        /// Finds the configured group for a series. The group's valueField must equal the
        /// identifier of the series' Y value definition. In addition, either the series has a
        /// detail value whose key equals the group's KeyItem, or it has no detail value and the
        /// group's KeyItem is null. The first group that matches decides the name. If no group
        /// matches, or the group has no cluster name, the result is the empty string, which is the
        /// shared default bucket.
        /// </summary>
        private string GetClusterName(SeriesData seriesData) {
            string clusterName = null ;
            PlotBarOption plotOption = _plotBarOption ( ) ;
            System.Collections.Generic.List < IClusterBar > groups = plotOption != null ? plotOption.groups : null ;
            if (groups != null && groups.Count > 0) {
                if (seriesData._getCartesianGroupData ( )._yValueDefinition ( ) != null) {
                    string identifier = seriesData._getCartesianGroupData ( )._yValueDefinition ( )._getIdentifier ( ) ;
                    foreach (var group in groups) {
                        if (group != null) {
                            if (identifier == group.valueField && seriesData._detailValue ( ) != null && ChartStyleConverter._isDataEqualsConfigData ( seriesData._detailValue ( )._key ( ) , group.KeyItem )) {
                                clusterName = group.cluster ;
                                break ;
                            }
                            if (identifier == group.valueField && seriesData._detailValue ( ) == null && group.KeyItem == (ChartValue) null) {
                                clusterName = group.cluster ;
                                break ;
                            }
                        }
                    }
                }
            }
            return clusterName != null ? clusterName : "" ;
        }

        /// <summary>
        /// Uses the same matching rules as GetClusterName but returns the matched group's width. It
        /// returns null when there are no groups, when the series has no Y value definition, or
        /// when no group matches. _initAxis then falls back to _barWidth.
        /// </summary>
        public System.Nullable<double> __getClusterWidth(SeriesData seriesData) {
            PlotBarOption plotOption = _plotBarOption ( ) ;
            System.Collections.Generic.List < IClusterBar > groups = plotOption != null ? plotOption.groups : null ;
            if (groups == null) {
                return default(System.Nullable<double>) ;
            }
            if (seriesData._getCartesianGroupData ( )._yValueDefinition ( ) != null) {
                string identifier = seriesData._getCartesianGroupData ( )._yValueDefinition ( )._getIdentifier ( ) ;
                foreach (var group in groups) {
                    if (group != null) {
                        if (identifier == group.valueField && seriesData._detailValue ( ) != null && ChartStyleConverter._isDataEqualsConfigData ( seriesData._detailValue ( )._key ( ) , group.KeyItem )) {
                            return group.width ;
                        }
                        if (identifier == group.valueField && seriesData._detailValue ( ) == null && group.KeyItem == (ChartValue) null) {
                            return group.width ;
                        }
                    }
                }
            }
            return default(System.Nullable<double>) ;
        }

        /// <summary>
        /// In cartesian mode, an Auto overlapping-labels setting is changed to Show before the base
        /// container is built. The change is made on the shared label option object itself, so it
        /// stays in effect for later reads of that option. It only applies when the definition's
        /// label option is the same instance as the one used for point views.
        /// </summary>
        protected override ILabelContainerView BuildLabelContainer(IDataLabelDefinition labelDefinition) {
            ILabelTemplate labelOption = _getDataLabelOptionForPointView ( ) ;
            if (labelOption != null && labelOption == labelDefinition._getDataLabelOption ( ) && _getAxisMode ( ) == GrapeCity.DataVisualization.Options.AxisMode.Cartesian && labelOption.overlappingLabels == GrapeCity.DataVisualization.Options.OverlappingLabels.Auto) {
                labelOption.overlappingLabels = GrapeCity.DataVisualization.Options.OverlappingLabels.Show ;
            }
            return base.BuildLabelContainer ( labelDefinition ) ;
        }

        /// <summary>
        /// Bars are drawn as plain rectangles only in cartesian mode and only when the plot is not
        /// a funnel. Radial, polygonal and funnel shapes all return false.
        /// </summary>
        public virtual bool _isRectangleBar() {
            if (_getAxisMode ( ) == GrapeCity.DataVisualization.Options.AxisMode.Cartesian && !_isFunnel ( ) ) {
                return true ;
            }
            return false ;
        }

        /// <summary>
        /// In polygonal mode with swapped axes, an axis offset is refused in three cases: the axis
        /// has a linear value scale, the data model is category-based, or any value encoding's X
        /// field is boolean. Everything else is decided by the base class.
        /// </summary>
        protected override bool SupportsAxisOffset(IAxisView axisView) {
            if (_getAxisMode ( ) == GrapeCity.DataVisualization.Options.AxisMode.Polygonal) {
                if (_getSwapAxes ( )) {
                    if (axisView._getDefinition ( )._option.scale != null && axisView._getDefinition ( )._option.scale.type == GrapeCity.DataVisualization.Options.ValueScaleType.Linear) {
                        return false ;
                    }
                    if (dataSource is CategoryPlotDataModel) {
                        return false ;
                    }
                    TDefinition definition = _definition ;
                    var encodings = definition._getGenericEncodingsDefinition ( )._getValueEncodingDefinitions ( ) ;
                    // Only encodings that carry a data field are checked. The first boolean X
                    // field found ends the search with false, and encodings that are not boolean
                    // are skipped.
                    for ( int index = 0 ; index < encodings.Length ; index ++ ) {
                        IFilterableEncoding encoding = encodings [ index ] ;
                        IDataFieldEncoding fieldEncoding = encoding as IDataFieldEncoding ;
                        if (fieldEncoding != null) {
                            IXDataFieldEncoding xEncoding = fieldEncoding._getXFieldEncodingDefinition ( ) ;
                            var dataField = xEncoding._getXDataFieldDefinition ( )._getDataField ( ) ;
                            if (!(dataField is BooleanDataField) && !(dataField is BoolField)) {
                                continue ;
                            }
                            return false ;
                        }
                    }
                }
            }
            return base.SupportsAxisOffset ( axisView ) ;
        }

        /// <summary>
        /// Covers cartesian mode, polygonal mode, and radial mode without swapped axes. In those
        /// modes, an X axis with a data-ticks scale gets a fixed built-in padding, and any other X
        /// axis gets the minimum distance scale. Radial mode with swapped axes uses the base
        /// padding.
        /// </summary>
        protected override double GetDefaultPadding() {
            var axisMode = _getAxisMode ( ) ;
            if (axisMode == GrapeCity.DataVisualization.Options.AxisMode.Cartesian || axisMode == GrapeCity.DataVisualization.Options.AxisMode.Polygonal || (axisMode == GrapeCity.DataVisualization.Options.AxisMode.Radial && !_getSwapAxes ( ))) {
                if (_xAxisView() != null && _xAxisView()._scaleModel._scale is IDataTicksScale) {
                    return EmbeddedArrays.GetDouble ( 27 ) ;
                }
                return GetMinDistanceScale ( ) ;
            }
            return base.GetDefaultPadding ( ) ;
        }

        /// <summary>
        /// Has an empty body, so the base class range adjustment does not run for bar plots.
        /// </summary>
        protected override void AdjustAxisRanges() {
        }

        /// <summary>
        /// The base dimensions must exist before _percentageDimension can add values to the Y
        /// dimensions.
        /// </summary>
        protected override void InitializeDimensions() {
            base.InitializeDimensions ( ) ;
            _percentageDimension ( ) ;
        }

        /// <summary>
        /// For percentage plots, a zero value is added to each group's Y dimension when its domain
        /// lies entirely above or entirely below zero, so the axis always reaches zero. For
        /// example, a domain of 20 to 80 becomes 0 to 80, and -50 to -10 becomes -50 to 0. A domain
        /// that already spans zero is left unchanged.
        /// </summary>
        public void _percentageDimension() {
            if (_isPercentage ( )) {
                foreach (var groupData in dataSource._getCartesianGroupsData ( )) {
                    IDimension dimension = groupData.GetYAxis ( ) ;
                    IMinMax domain = DomainCalculator._calculateDomain ( dimension ) ;
                    System.Nullable<double> minimum = domain.Minimum ;
                    if (minimum.HasValue && minimum.Value > 0.0) {
                        dimension._addValue ( new DataValue2 ( (ChartValue) 0.0 , null , null ) ) ;
                    }
                    System.Nullable<double> maximum = domain.Maximum ;
                    if (maximum.HasValue && maximum.Value < 0.0) {
                        dimension._addValue ( new DataValue2 ( (ChartValue) 0.0 , null , null ) ) ;
                    }
                }
            }
        }

        /// <summary>
        /// There are two ways a plot counts as a funnel. Either no funnel type is set but the top
        /// and bottom widths differ, or the funnel type is Equal, Online or Parabola. Any other
        /// funnel type value returns false, even when the top and bottom widths differ.
        /// </summary>
        public bool _isFunnel() {
            IFunnelBar globalOption = _globalBarOption ( ) ;
            GrapeCity.DataVisualization.Options.FunnelType funnelType = globalOption != null ? globalOption.funnelType : GrapeCity.DataVisualization.Options.FunnelType.None ;
            if (funnelType == GrapeCity.DataVisualization.Options.FunnelType.None && _barBottom() != _barTop()) {
                return true ;
            }
            if (funnelType == GrapeCity.DataVisualization.Options.FunnelType.Equal || funnelType == GrapeCity.DataVisualization.Options.FunnelType.Online || funnelType == GrapeCity.DataVisualization.Options.FunnelType.Parabola) {
                return true ;
            }
            return false ;
        }

        /// <summary>
        /// A non-cartesian bar plot counts as a pie only when both of these hold. First, at least
        /// one group has a single value on its category axis, meaning it has no category encoding
        /// or at most one dimension value. Which axis is the category axis depends on _getSwapAxes.
        /// Second, the bar cluster tracker of the coordinate system reports a cluster value of
        /// exactly 1.
        /// </summary>
        public bool _isPie() {
            if (_getAxisMode ( ) == GrapeCity.DataVisualization.Options.AxisMode.Cartesian) {
                return false ;
            }
            bool hasSingleValue = false ;
            foreach (var groupData in dataSource._getCartesianGroupsData ( )) {
                IDimension dimension = _getSwapAxes ( ) ? groupData.GetYAxis ( ) : groupData.GetXAxis ( ) ;
                EncodingDefinition encoding ;
                if (!_getSwapAxes ( )) {
                    encoding = groupData._xEncodingDefinition ( ) ;
                }else {
                    encoding = groupData._yValueDefinition ( ) ;
                }
                if (encoding == null) {
                    hasSingleValue = true ;
                }else if (dimension != null) {
                    // The OR keeps a true result from an earlier group, so a single qualifying
                    // group is enough.
                    hasSingleValue = dimension._dimensionValues ( ).Count <= 1 || hasSingleValue ;
                }
            }
            if (!hasSingleValue) {
                return false ;
            }
            var tracker = BarClusterTracker._barExtension ( _cartesianCoordinateSystemView ( ) ) ;
            return tracker._cluster ( ) == 1.0 ;
        }

        /// <summary>
        /// The renderer is built once from the "Whiskers" builder entry, using the plot's plugins,
        /// and is reused on later calls.
        /// </summary>
        public IViewRender _getBarPointViewRender() {
            if (barPointViewRender == null) {
                barPointViewRender = ViewRenderBuilderRegistry._defaultBuildInViewRenderBuilders ( )._viewRender ( "Whiskers" , this , _definition._plotConfigOption.plugins , _definition._pluginCollection ) ;
            }
            return barPointViewRender ;
        }

        /// <summary>
        /// Works out one bar's width from the smallest distance between dimension values, using 1
        /// if that distance is unknown. That distance is multiplied by the width factor and divided
        /// by clusterCount·(1−overlap)+overlap. For example, with distance 1, factor 0.8 and three
        /// bars at overlap 0, the width is 0.8/3 ≈ 0.267. At overlap 1 the divisor is 1 and each
        /// bar gets 0.8. With two bars at overlap -0.5 the divisor is 2.5 and each bar gets 0.32.
        /// The result is null when there are no series views.
        /// </summary>
        public System.Nullable<double> _getWidth(double clusterCount, double widthFactor) {
            if (SeriesViewCounter._calculateSeriesViewCount ( this ) <= 0) {
                return default(System.Nullable<double>) ;
            }
            var minDistance = _minDistanceInDimensionValues ( ) ;
            if (!minDistance.HasValue) {
                minDistance = new System.Nullable<double> ( 1 ) ;
            }
            System.Nullable<double> width = minDistance.HasValue ? (System.Nullable<double>) ( minDistance.GetValueOrDefault ( ) * widthFactor ) : default(System.Nullable<double>);
            var divisor = clusterCount + _barOverlap ( ) - _barOverlap ( ) * clusterCount ;
            if (!width.HasValue) {
                return default(System.Nullable<double>) ;
            }
            return new System.Nullable<double> ( width.GetValueOrDefault ( ) / divisor ) ;
        }

        /// <summary>
        /// In radial or polygonal mode without swapped axes, the largest offset over all series is
        /// found. Each series' offset is the difference between its width, using the group width or
        /// else _barWidth, and its width at factor 1, divided by a built-in constant. That offset
        /// is then applied to every group's radial axis, but only where it is smaller than the
        /// axis's current radius offset. The cluster name read here is the one stored earlier by
        /// _analysisClusterGroups.
        /// </summary>
        public override void _initAxis() {
            base._initAxis ( ) ;
            if (_getAxisMode ( ) == GrapeCity.DataVisualization.Options.AxisMode.Radial || _getAxisMode ( ) == GrapeCity.DataVisualization.Options.AxisMode.Polygonal) {
                if (!_getSwapAxes ( )) {
                    double radiusOffset = double.NaN ;
                    var tracker = BarClusterTracker._barExtension ( _cartesianCoordinateSystemView ( ) ) ;
                    foreach (var groupView in GetGroupViews ( )) {
                        foreach (var seriesView in groupView._getCartesianSeriesViews ( )) {
                            IAxisView axisView = _horizontalAxisView ( ) ;
                            // This check looks only at the plot's horizontal axis, so with a
                            // logarithmic scale every series is skipped and radiusOffset stays
                            // NaN.
                            if (axisView != null && axisView._scaleModel._scale is ILogarithmicScaleValue) {
                                continue ;
                            }
                            var cluster = (seriesView as CartesianSeriesView )._getCluster ( ) ;
                            var clusterWidth = __getClusterWidth ( seriesView._getCartesianSeriesDataModel ( ) ) ;
                            if (NumberUtil.isNaN ( clusterWidth ) || !clusterWidth.HasValue) {
                                clusterWidth = new System.Nullable<double> ( _barWidth ( ) ) ;
                            }
                            var width = _getWidth ( tracker._clusterCount ( cluster ) , clusterWidth.Value ) ;
                            var unitWidth = _getWidth ( tracker._clusterCount ( cluster ) , 1.0 ) ;
                            if (!width.HasValue || !unitWidth.HasValue) {
                                continue ;
                            }
                            var offset = ( width.Value - unitWidth.Value ) / EmbeddedArrays.GetDouble ( 24 ) ;
                            // NaN marks that no offset has been found yet, so the first offset is
                            // taken as it is and later ones replace it only if they are larger.
                            if (NumberUtil.isNaN ( radiusOffset )) {
                                radiusOffset = offset ;
                            }else {
                                if (radiusOffset < offset) {
                                    radiusOffset = offset ;
                                }
                            }
                        }
                    }
                    if (!NumberUtil.isNaN ( radiusOffset )) {
                        foreach (var groupView in GetGroupViews ( )) {
                            var radialAxis = (IRadialAxisView) groupView._horizontalAxisView ( ) ;
                            if (radiusOffset < radialAxis._getRadiusOffset ( )) {
                                radialAxis._setRadiusOffset ( radiusOffset ) ;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// For pie-like plots the direction is decided by the value's side of the default origin. A
        /// value at or below the origin gives -1, a value above it gives 1, and a reversed X scale
        /// swaps the sign. For example, with origin 0, the value 5 gives 1 and the value 0 gives
        /// -1, and on a reversed axis those become -1 and 1.
        /// </summary>
        public override double _xAxisDirection(double value) {
            if (!_isPie ( )) {
                return base._xAxisDirection ( value ) ;
            }
            bool reversed = _xAxisView ( )._scaleModel._getReversed ( ) ;
            var positive = true ;
            double origin = ComputeDefaultOrigin ( ) ;
            if (value <= origin) {
                positive = false ;
            }
            if (reversed) {
                positive = !positive;
            }
            return positive ? 1 : -1 ;
        }

        /// <summary>
        /// On the first call, every group view is walked and the display values are collected by
        /// bar index within the cluster and then by X value index. The table is never rebuilt
        /// afterwards, so it reflects the point views that existed at that first call. The method
        /// returns null when either index has no entry, or when the point has no X index.
        /// </summary>
        public System.Collections.Generic.List<System.Nullable<double>> _getStackedValueByPoint(IFunnelLayout pointLayout) {
            if (stackedValues == null) {
                stackedValues = new BucketDictionary<double, BucketDictionary<double, System.Collections.Generic.List<System.Nullable<double>>>> ( ) ;
                this._traverseCartesianGroupView<IHitItem> ( new Handler2<CartesianGroupView, IHitItem> ( CollectStackedValues ) , null ) ;
            }
            double barIndex = (pointLayout._getCartesianSeriesView ( ) as CartesianSeriesView )._getBarIndexInCluster ( ) ;
            var valuesByIndex = stackedValues._get ( barIndex ) ;
            var xIndex = pointLayout._getXValueIndex ( ) ;
            if (valuesByIndex == null) {
                return null ;
            }
            if (xIndex.HasValue) {
                return valuesByIndex._get ( xIndex.Value ) ;
            }
            return null ;
        }

        /// <summary>
        /// The point space policy is chosen from the plugins before the base layout runs, so
        /// anything that reads _getPointSpacePolicy during that layout sees the policy for the
        /// current layout pass.
        /// </summary>
        protected override void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context) {
            var plugins = _definition._plotConfigOption.plugins ;
            var pluginCollection = _definition._pluginCollection ;
            pointSpacePolicy = PointSpacePolicyBuilder._buildInPointSpacePolicyBuilders ( )._pointSpacePolicy ( this , plugins , pluginCollection ) ;
            base.LayoutCore ( renderer , bounds , context ) ;
        }

        /// <summary>
        /// Series that share a bar index go into the same buckets. For each X index, their display
        /// values are appended in traversal order, which builds the stack for that position. Points
        /// without an X index are skipped. A point with a null display value still causes an empty
        /// list to be created for its X index.
        /// </summary>
        private void CollectStackedValues(CartesianGroupView groupView, IHitItem hitItem) {
            foreach (var seriesView in groupView._getCartesianSeriesViews ( )) {
                double barIndex = (seriesView as CartesianSeriesView )._getBarIndexInCluster ( ) ;
                var valuesByIndex = stackedValues._get ( barIndex ) ;
                if (valuesByIndex == null) {
                    valuesByIndex = new BucketDictionary<double, System.Collections.Generic.List<System.Nullable<double>>> ( ) ;
                    stackedValues._set ( barIndex , valuesByIndex ) ;
                }
                foreach (var pointView in seriesView._getCartesianPointViews ( )) {
                    var xIndex = pointView._getXValueIndex ( ) ;
                    if (xIndex.HasValue) {
                        var values = valuesByIndex._get ( xIndex.Value ) ;
                        if (values == null) {
                            values = new System.Collections.Generic.List <System.Nullable<double>> ( ) ;
                            valuesByIndex._set ( xIndex.Value , values ) ;
                        }
                        var displayValue = pointView._getDisplayValue ( ) ;
                        if (displayValue != null) {
                            ArrayExtensions.Append ( values , new System.Nullable<double> [] { displayValue.value } ) ;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Holds the final output of the width policy, so the option lookup and the policy call run
        /// only once.
        /// </summary>
        private System.Nullable<double> barWidthCache;

        private System.Nullable<double> barBottomCache;

        private System.Nullable<double> barTopCache;

        private System.Nullable<double> barOverlapCache;

        /// <summary>
        /// Maps each bar index within a cluster to a second map from X value index to the stacked
        /// display values at that position. It is null until _getStackedValueByPoint first runs.
        /// </summary>
        private BucketDictionary<double, BucketDictionary<double, System.Collections.Generic.List<System.Nullable<double>>>> stackedValues;

        private IViewRender barPointViewRender;

        /// <summary>
        /// The point space policy chosen for the most recent layout pass.
        /// </summary>
        private IDonutGeometry pointSpacePolicy;
    }
}
