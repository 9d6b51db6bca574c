/*
 * Base for the plot area view of a single coordinate system. It holds that system's definition,
 * the plot views built from it, and a plot list view created by the subclass. Loading data walks
 * the definition's plot definitions and builds data and a view for each one. Views are built only
 * when the owner is a coordinate-system host view, and each non-null view is appended. An order
 * policy found through the plot-area plugins is then applied. Layout stores the bounds and hands
 * work to the plot list view, and overlay rendering and hit testing are also forwarded to it. The
 * id is computed once from the owner's id and a hashed suffix.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.Axis.I;

using GrapeCity.ActiveReports.Core.Rendering;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// 座標系プロットエリアビュー実装クラス
    /// </summary>
    internal abstract class PlotViewBase2<T0, T1, T2> : ChartElementBase2<T0>, ICoordinateSystemView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IIdentifiableView, ILayoutable, IDisposableResource, IChartElement2, IDataSourceLoader, IPlotViewsHolder, IPlotLayout where T0 : IPlotAreaView where T1 : ICoordinateSystemDefinition where T2 : IPlotListView
    {
        /// <summary>
        /// プロットビューリスト
        /// 生成したプロット領域を保持する。
        /// </summary>
        public List<IPlotView> _plotViews
        {
            // The list is created once in the constructor, and items are added to it only through
            // AddPlotView.
            get; private set;
        }

        /// <summary>
        /// This is filled on the first Id() call and never cleared afterwards.
        /// </summary>
        private string idCache;
        /// <summary>
        /// 矩形領域
        /// </summary>
        private IRectangle rectangle;
        /// <summary>
        /// Returns RectangleValue.ReadOnlyRect until the first _layout call replaces it with the
        /// given bounds.
        /// </summary>
        public IRectangle _rectangle()
        {
            return rectangle;
        }
        /// <summary>
        /// Both scale factors start at EmbeddedArrays.GetDouble(1), the same value the setters
        /// accept as their upper bound.
        /// </summary>
        private double horizontalViewSize;
        private double verticalViewSize;
        protected readonly T1 definition;
        protected readonly T2 plotListView;

        public PlotViewBase2(T0 owner, T1 coordinateSystemDefinition)
            : base(owner)
        {
            rectangle = RectangleValue.ReadOnlyRect;
            horizontalViewSize = EmbeddedArrays.GetDouble(1);
            verticalViewSize = EmbeddedArrays.GetDouble(1);
            definition = coordinateSystemDefinition;
            _plotViews = new List<IPlotView>();
            // CreatePlotListView is abstract and runs inside the base constructor, so a subclass
            // override executes before the subclass constructor body. It can rely on definition,
            // which is already assigned, but not on the subclass's own fields.
            plotListView = CreatePlotListView();
        }
        public virtual void _resetData()
        {

        }
        public virtual void _layoutData()
        {

        }
        /// <summary>
        /// 識別子取得
        /// </summary>
        /// <returns>レイアウト上での識別子</returns>
        protected override string GetGroupName()
        {
            return ResourceStrings.LookupString("", 59234);
        }
        public void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            // The bounds are stored before LayoutCore runs, so _rectangle() already reports the
            // new bounds during layout.
            SetRectangle(bounds);
            LayoutCore(renderer, bounds, context);
        }
        protected virtual void LayoutCore(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            LayoutPlotList(renderer, bounds, context);
        }
        protected override void RenderOverlay(IChartRenderer renderer, IRenderContext context)
        {
            T2 listView = plotListView;
            listView._render(renderer, context);
        }
        protected virtual void LayoutPlotList(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            T2 listView = plotListView;
            listView._layout(renderer, bounds, context);
        }
        private void SetRectangle(IRectangle bounds)
        {
            rectangle = bounds;
        }
        protected IPlotData CreateData(IPlotDefinition plotDefinition, IDataSource2 dataSource)
        {
            return plotDefinition._createData(dataSource);
        }

        /// <summary>
        /// When the owner is not a coordinate-system host view, no data is created and null is
        /// returned, so that plot definition gets no view.
        /// </summary>
        protected IPlotView CreatePlotView(IPlotDefinition plotDefinition, IDataSource2 dataSource)
        {
            var owner = _owner;
            if (owner is ICoordinateSystemHostView)
            {
                var data = CreateData(plotDefinition, dataSource);
            var view = plotDefinition._createView(owner as ICoordinateSystemHostView, data);
            return view;

            }
            return null;
        }

        private void ApplyPlotViewOrderPolicy()
        {
            T1 coordinateSystemDefinition = definition;
            List<IPlugin> plugins = coordinateSystemDefinition._getPlotAreaOption().plugins;
            PluginRegistry pluginCollection = coordinateSystemDefinition._pluginCollection;
            // The policy is null when no builder matches; in that case the views keep the order of
            // the plot definitions.
            IPlotViewOrderPolicy policy = PlotViewOrderPolicyBuilders._buildInPlotViewOrderPolicyBuilders()._findPlotViewOrderPolicy(this, plugins, pluginCollection);
            if (policy != null)
            {
                policy._apply();
            }
        }
        public void _loadDataSource(IDataSource2 dataSource)
        {
            ICoordinateSystemDefinition coordinateSystemDefinition = definition;
            using (var enumerator = coordinateSystemDefinition._plotDefinitions.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    var plotDefinition = enumerator.Current;
                    var plotView = CreatePlotView(plotDefinition, dataSource);
                    // State 0 means a view was created and 1 means the definition was skipped;
                    // only state 0 appends a view.
                    int state;
                    if (plotView != null)
                    {
                        state = 0;
                    }
                    else
                    {
                        state = 1;
                    }
                    if (state == 0)
                    {
                        AddPlotView(plotView);
                    }
                }
            }
            // Neither load method clears _plotViews, so loading twice appends a second set of
            // views before the policy runs again.
            ApplyPlotViewOrderPolicy();
        }

        public void _loadDataSources(IDataSourceCollection dataSources)
        {
            ICoordinateSystemDefinition coordinateSystemDefinition = definition;
            using (var enumerator = coordinateSystemDefinition._plotDefinitions.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    var plotDefinition = enumerator.Current;
                    // Each plot definition picks its data source by its data schema name. What an
                    // unknown name yields depends on the collection.
                    var dataSource = dataSources._getDataSource(plotDefinition._dataSchema._name);
                    var plotView = CreatePlotView(plotDefinition, dataSource);
                    int state;
                    if (plotView != null)
                    {
                        state = 0;
                    }
                    else
                    {
                        state = 1;
                    }
                    if (state == 0)
                    {
                        AddPlotView(plotView);
                    }
                }
            }
            // The policy runs after every view has been appended, so it sees the complete list.
            ApplyPlotViewOrderPolicy();
        }
        public string Id()
        {
            if (idCache == null)
            {
                // _getLayoutView casts the owner to IPlotAreaView, so an owner of another type
                // makes this cast fail on the first call.
                idCache = _getLayoutView().Id() + ComputeIdSuffix();
            }
            return idCache;
        }
        protected string ComputeIdSuffix()
        {
            
            var coordinateSystemDefinition = definition;
            var type = coordinateSystemDefinition._getType();
            // The suffix depends only on a fixed resource string and the definition's type. Two
            // coordinate systems of the same type under the same owner therefore get the same id.
            return HashHelper._hashCode(ResourceStrings.LookupString("", 60124) + type);
        }
        public ICoordinateSystemDefinition _getDefinition()
        {
            return definition;
        }
        public IPlotAreaView _getLayoutView()
        {
            return (IPlotAreaView)_owner;
        }
        public IPlotListView _getPlotListView()
        {
            return plotListView;
        }
        /// <summary>
        /// プロットビュー配列取得
        /// </summary>
        /// <returns>プロットリスト</returns>
        public IPlotView[] _getPlotViews()
        {
            return ArrayExtensions.toArray<IPlotView>(_plotViews);
        }
        private void AddPlotView(IPlotView plotView)
        {
            ArrayExtensions.Append<IPlotView>(_plotViews, new IPlotView[] { plotView });
        }
        /// <summary>
        /// 水平方向のサイズ倍率取得
        /// </summary>
        /// <returns>x倍率</returns>
        public double _getHorizontalViewSize()
        {
            return horizontalViewSize;
        }
        /// <summary>
        /// 水平方向のサイズ倍率設定
        /// </summary>
        /// <param name="size">x倍率</param>
        public void _setHorizontalViewSize(double size)
        {
            // Only values strictly above GetDouble(0) and at most GetDouble(1) are stored. Passing
            // GetDouble(0) itself, or anything outside that range, is ignored and the previous
            // factor is kept.
            if (EmbeddedArrays.GetDouble(0) < size && size <= EmbeddedArrays.GetDouble(1))
            {
                horizontalViewSize = size;
            }
        }
        /// <summary>
        /// 垂直方向のサイズ倍率取得
        /// </summary>
        /// <returns>y倍率</returns>
        public double _getVerticalViewSize()
        {
            return verticalViewSize;
        }
        /// <summary>
        /// 垂直方向のサイズ倍率設定
        /// </summary>
        /// <param name="size">y倍率</param>
        public void _setVerticalViewSize(double size)
        {
            // This uses the same half-open range as the horizontal setter, and out-of-range values
            // are ignored without error.
            if (EmbeddedArrays.GetDouble(0) < size && size <= EmbeddedArrays.GetDouble(1))
            {
                verticalViewSize = size;
            }
        }
        protected abstract T2 CreatePlotListView();
        public virtual IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
        {
            // The view answers only for its own z level; other levels return null without asking
            // the plot list view.
            if (_zLevel != zLevel)
            {
                return null;
            }
            IHitTestResult result;
            T2 listView = plotListView;
            result = listView._hitTest(point, zLevel, filter);
            if (result != null)
            {
                return result;
            }
            // Null means the plot list view found no hit for this point.
            return null;
        }
        public virtual void dispose()
        {
        }
    }
}
