/*
 * Lays out and draws a polar (radial) coordinate system, and registers the plugins that choose a
 * data-label layout for a plot. During layout, CoordinateSystemView finds the plot centre and
 * rebuilds its axis containers from axes that have a scale. It then builds donut background shapes
 * and hands the centre to every plot view before the base layout runs. DataLabelLayoutRegistry is
 * a lazily created shared registry. It asks each resolved plugin for a label layout and keeps the
 * first non-null answer. The three plugin classes differ in priority and in the layout they build.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Polar variant of the Cartesian plot view: horizontal axis views are walked as ray axes and
    /// vertical axis views as circle axes.
    /// </summary>
    internal class CoordinateSystemView<TPlotArea> : CartesianPlotView<TPlotArea>, IPolarAxesTraversal, ICartesianCoordinateSystemView, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader, IAxisViewTraverser
      where TPlotArea : IPlotAreaView
    {
        /// <summary>
        /// Centre of the plot's logical rectangle from the last layout. It keeps its previous value
        /// when the layout builder returns null.
        /// </summary>
        private IPoint2 plotCenter;
        /// <summary>
        /// Background shapes rebuilt on each layout by CreatePlotItems and drawn in
        /// _renderCartesianSystem.
        /// </summary>
        protected System.Collections.Generic.List<IGraphicsShape> plotItems = new System.Collections.Generic.List<IGraphicsShape>();

        public CoordinateSystemView(TPlotArea definition, ICoordinateSystemDefinition chartView) : base(definition, chartView)
        { }

        protected override ICoordinateSystemLayoutPolicy CreateLayoutPolicy()
        {
            return new RadialChartLayout();
        }

        /// <summary>
        /// The order matters here: the centre must be known before base.LayoutCore, and the axis
        /// containers are filled before they are laid out at the end.
        /// </summary>
        protected override void LayoutCore(IChartRenderer context, IRectangle arg_rect, IRenderContext constants)
        {
            var axes_coordinate = ResolveLayoutBuilder()._layoutCoordinateSystem(context, arg_rect, constants, this);
            if (axes_coordinate != null)
            {
                plotCenter = axes_coordinate._plotLogicRect.center;
            }
            var horizontalAxesView = _horizontalAxesView();
            var verticalAxesView = _verticalAxesView();
            // The containers are emptied first so that repeated layouts don't add the same axis
            // twice. Only axes whose scale model reports a scale are added back.
            horizontalAxesView._clear();
            verticalAxesView._clear();
            ArrayExtensions.forEach(ArrayExtensions.filter(_getHorizontalAxisViews(), c => c._scaleModel._hasScale()), c =>
            {
                horizontalAxesView._add(c);
            });
            ArrayExtensions.forEach(ArrayExtensions.filter(_getVerticalAxisViews(), c => c._scaleModel._hasScale()), c =>
            {
                verticalAxesView._add(c);
            });
            CreatePlotItems();
            base.LayoutCore(context, arg_rect, constants);
            horizontalAxesView._layout(context, arg_rect, constants);
            verticalAxesView._layout(context, arg_rect, constants);
        }

        /// <summary>
        /// Fills plotItems with one donut per radial vertical axis, painted with the plot-area
        /// style.
        /// </summary>
        protected virtual void CreatePlotItems()
        {
            // Truncates the shared list in place rather than replacing it.
            ArrayExtensions.setLength(plotItems, 0);
            var style_item = BuildPlotAreaStyle();
            // With no visible fill and no positive stroke width there is nothing to paint, so the
            // list stays empty. A NaN width also fails the `> 0` test.
            if (ColorBuilder._isTransparent(style_item.fill) && !(style_item.strokeWidth > 0))
            {
                return;
            }
            _getVerticalAxisViews().ForEach(c =>
            {
                if (!(c is IRadialAxisView))
                {
                    return;
                }
                var view = c as IRadialAxisView;
                // The inner radius passed on is the axis's _innerRadius multiplied by its radius.
                // For example, _innerRadius 0.4 with _radius 100 gives an inner radius of 40, and
                // 0 gives a full pie.
                ArrayExtensions.Append(plotItems, new DonutShape(view.CenterX, view.CenterY, view._radius, view._innerRadius * view._radius, view._startAngle(), view._sweep, style_item, null, null));
            });
        }

        /// <summary>
        /// Gives every plot view the centre found in LayoutCore before the base class lays out the
        /// plot list. Each view is cast to CartesianPlotView3.
        /// </summary>
        protected override void LayoutPlotList(IChartRenderer arg_context, IRectangle arg_rect, IRenderContext constants)
        {
            var views = _getPlotViews();
            for (int i = 0; i < views.Length; i++)
            {
                (views[i] as CartesianPlotView3)._setCenter(plotCenter);
            }
            base.LayoutPlotList(arg_context, arg_rect, constants);
        }

        public override void _renderCartesianSystem(IChartRenderer arg_context, IRenderContext constants)
        {
            // Shapes are drawn only when the render context is not in its label pass, and only
            // those that implement IPieShape.
            if (!constants._renderLabel)
            {
                plotItems.ForEach(s =>
                {
                    if (s is IPieShape)
                    {
                        s.Draw(arg_context);
                    }
                });
            }
        }

        /// <summary>
        /// Builds the style from the lowest priority upwards: an empty style, then no fill, then
        /// the default border stroke, and finally the plot-area option's innerPlotAreaStyle, which
        /// overrides the earlier values.
        /// </summary>
        protected IStyle2 BuildPlotAreaStyle()
        {
            var style_item = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            StyleBuilder._applyFill(style_item, ChartColor._none());
            StyleBuilder._applyStrokeStyle(style_item, ChartDefaults._defaultBorderStyle());
            ChartStyleConverter._applyStyleOption(style_item, _getDefinition()._getPlotAreaOption().innerPlotAreaStyle);
            return style_item;
        }

        /// <summary>
        /// Calls the action for each horizontal axis view, passed as IRadialAxisView. The context's
        /// _cancel flag is checked before each call, so an action can stop the walk by setting it.
        /// A null context means the walk is never cancelled.
        /// </summary>
        public void _traverseRayAxisView<TContext>(Handler2<IRadialAxisView, TContext> arg_action, TContext arg_context) where TContext : IHitItem
        {
            foreach (var view in _getHorizontalAxisViews())
            {
                if (arg_context != null && arg_context._cancel)
                {
                    return;
                }
                arg_action.Invoke(view as IRadialAxisView, arg_context);
            }
        }

        /// <summary>
        /// Same walk as _traverseRayAxisView, but over the vertical axis views, which serve as the
        /// circle axes.
        /// </summary>
        public void _traverseCircleAxisView<TContext>(Handler2<IRadialAxisView, TContext> arg_action, TContext arg_context) where TContext : IHitItem
        {
            foreach (var view in _getVerticalAxisViews())
            {
                if (arg_context != null && arg_context._cancel)
                {
                    return;
                }
                arg_action.Invoke(view as IRadialAxisView, arg_context);
            }
        }
    }

    internal class CoordinateSystemViewBuilder2 :
        ICoordinateSystemViewBuilder
    {
        /// <summary>
        /// Shared instance; the builder holds no state, and every call creates a new view over
        /// IPlotAreaView.
        /// </summary>
        public static readonly CoordinateSystemViewBuilder2 _viewBuilder = new CoordinateSystemViewBuilder2();

        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView arg_definition, ICoordinateSystemDefinition arg_chart_view)
        {
            return new CoordinateSystemView<IPlotAreaView>(arg_definition, arg_chart_view);
        }
    }

    /// <summary>
    /// Resolves IDataLabelLayoutProvider plugins registered under _pluginType.
    /// </summary>
    internal class DataLabelLayoutRegistry : PluginModelResolver<IDataLabelLayoutProvider>
    {
        /// <summary>
        /// Created on first use by _builders, starting from an empty provider list.
        /// </summary>
        private static DataLabelLayoutRegistry builderInternal;

        public const string _pluginType = "DataLabelLayoutPlugin";


        /// <summary>
        /// The Synchronized attribute locks the method, so concurrent first calls create only one
        /// registry.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static DataLabelLayoutRegistry _builders()
        {
            if (builderInternal == null)
            {
                builderInternal = new DataLabelLayoutRegistry(new System.Collections.Generic.List<IDataLabelLayoutProvider>(), _pluginType);
            }

            return builderInternal;
        }

        public DataLabelLayoutRegistry(System.Collections.Generic.List<IDataLabelLayoutProvider> _items, string _id) : base(_items, _id)
        { }

        /// <summary>
        /// Keeps a plugin info object only if it is itself a provider. Anything else maps to null.
        /// </summary>
        protected override IDataLabelLayoutProvider CreateModel(
            IPluginInfo arg_item)
        {
            return arg_item is IDataLabelLayoutProvider ?
             arg_item as IDataLabelLayoutProvider : null;
        }

        /// <summary>
        /// Walks the options that ResolveOptions returns, in the order it returns them. The first
        /// provider that builds a non-null layout wins, and null is returned if none does or if no
        /// options resolve.
        /// </summary>
        public IDataLabelLayoutList _nativeDataLabelLayout(IPlotView plotView, System.Collections.Generic.List<IPlugin> arg_plugins, PluginRegistry _arg_attr = null)
        {
            foreach (var item in ResolveOptions(arg_plugins, _arg_attr))
            {
                var layout = item.Item._buildDataLabelLayout(plotView);
                if (layout != null)
                {
                    return layout;
                }
            }
            return null;
        }
    }

    /// <summary>
    /// Fallback provider with priority 0. It builds a DataLabelViewLayout for any plot view without
    /// checking its type.
    /// </summary>
    internal class GenericDataLabelPlugin :
        IDataLabelLayoutProvider,
        IInterfaceQueryable,
        IPluginInfo
    {
        private string typeInternal;
        private string nameInternal;
        private double priorityInternal;

        public static readonly GenericDataLabelPlugin _defaultPlugin = new GenericDataLabelPlugin();

        public GenericDataLabelPlugin()
        {
            nameInternal = "DataLabelLayout_Default";
            typeInternal = "Круг";
            priorityInternal = 0.0;
        }

        public IDataLabelLayoutList _buildDataLabelLayout(IPlotView arg_plot_view)
        {
            return new DataLabelViewLayout<IPlotView>(arg_plot_view);
        }

        public string name
        {
            get { return nameInternal; }
            private set { nameInternal = value; }
        }

        public string type
        {
            get { return typeInternal; }
            private set { typeInternal = value; }
        }

        public double priority
        {
            get { return priorityInternal; }
            private set { priorityInternal = value; }
        }

        /// <summary>
        /// Returns this plugin for either of the two accepted interface identifiers and null for
        /// any other.
        /// </summary>
        public IInterfaceQueryable queryInterface(string iid)
        {
            return iid == "cd" || iid == "com" ? this : null;
        }
    }

    /// <summary>
    /// Provider with priority 51. It answers only for a BarPlotView that is also a
    /// CartesianPlotView3, in Radial or Polygonal axis mode, drawn as a pie, with overlappingLabels
    /// set to Auto.
    /// </summary>
    internal class OverlapDataLabelPlugin :
        IDataLabelLayoutProvider,
        IInterfaceQueryable,
        IPluginInfo
    {
        private string typeInternal;
        private string nameInternal;
        private double priorityInternal;

        public static readonly OverlapDataLabelPlugin _defaultPlugin = new OverlapDataLabelPlugin();

        public OverlapDataLabelPlugin()
        {
            nameInternal = "DataLabelLayout_Default";
            typeInternal = "Столбчатый Радиальный ";
            priorityInternal = 51.0;
        }

        public IDataLabelLayoutList _buildDataLabelLayout(IPlotView arg_plot_view)
        {
            // Any condition that fails falls through to null, which lets the registry try the next
            // provider.
            if (arg_plot_view is CartesianPlotView3)
            {
                if (arg_plot_view is BarPlotView)
                {
                    var column_radial_plot_view = arg_plot_view as BarPlotView;
                    var axis_mode = column_radial_plot_view._getAxisMode();
                    if (axis_mode == GrapeCity.DataVisualization.Options.AxisMode.Radial || axis_mode == GrapeCity.DataVisualization.Options.AxisMode.Polygonal)
                    {
                        var overlapping_labels = column_radial_plot_view._getDataLabelDefinitionForPointView()._getDataLabelOption().overlappingLabels;
                        // Both the pie check and the Auto overlap setting must hold. Otherwise the
                        // radial bar view gets no layout from this provider.
                        if (column_radial_plot_view._isPie() && overlapping_labels == GrapeCity.DataVisualization.Options.OverlappingLabels.Auto)
                        {
                            return new PieLabelLayout<BarPlotView>(column_radial_plot_view);
                        }
                    }
                }
            }
            return null;
        }

        public string name
        {
            get { return nameInternal; }
            private set { nameInternal = value; }
        }

        public string type
        {
            get { return typeInternal; }
            private set { typeInternal = value; }
        }

        public double priority
        {
            get { return priorityInternal; }
            private set { priorityInternal = value; }
        }

        public IInterfaceQueryable queryInterface(string iid)
        {
            // Accepts the same two identifiers as the other plugins.
            return iid == "cd" || iid == "com" ? this : null;
        }
    }

    /// <summary>
    /// Provider with priority 52. It checks the same conditions as OverlapDataLabelPlugin but
    /// builds a PieLabelLayout2 instead of a PieLabelLayout.
    /// </summary>
    internal class PointDataLabelPlugin :
        IDataLabelLayoutProvider,
        IInterfaceQueryable,
        IPluginInfo
    {
        private string typeInternal;
        private string nameInternal;
        private double priorityInternal;

        public static readonly PointDataLabelPlugin _defaultPlugin = new PointDataLabelPlugin();

        public PointDataLabelPlugin()
        {
            nameInternal = "DataLabelLayout_Default";
            typeInternal = "Bar Radial";
            priorityInternal = 52.0;
        }

        /// <summary>
        /// Returns null unless the view is a pie-style BarPlotView in Radial or Polygonal axis mode
        /// with Auto overlapping labels.
        /// </summary>
        public IDataLabelLayoutList _buildDataLabelLayout(IPlotView arg_plot_view)
        {
            if (arg_plot_view is CartesianPlotView3)
            {
                if (arg_plot_view is BarPlotView)
                {
                    var column_radial_plot_view = arg_plot_view as BarPlotView;
                    var axis_mode = column_radial_plot_view._getAxisMode();
                    if (axis_mode == GrapeCity.DataVisualization.Options.AxisMode.Radial || axis_mode == GrapeCity.DataVisualization.Options.AxisMode.Polygonal)
                    {
                        var overlapping_labels = column_radial_plot_view._getDataLabelDefinitionForPointView()._getDataLabelOption().overlappingLabels;
                        if (column_radial_plot_view._isPie() && overlapping_labels == GrapeCity.DataVisualization.Options.OverlappingLabels.Auto)
                        {
                            // This is the only difference from OverlapDataLabelPlugin's result:
                            // the layout type built here is PieLabelLayout2.
                            return new PieLabelLayout2<BarPlotView>(column_radial_plot_view);
                        }
                    }
                }
            }
            return null;
        }

        public string name
        {
            get { return nameInternal; }
            private set { nameInternal = value; }
        }

        public string type
        {
            get { return typeInternal; }
            private set { typeInternal = value; }
        }

        public double priority
        {
            get { return priorityInternal; }
            private set { priorityInternal = value; }
        }

        public IInterfaceQueryable queryInterface(string iid)
        {
            // Returns this plugin for either of the two accepted identifiers and null otherwise.
            return iid == "cd" || iid == "com" ? this : null;
        }
    }
}
