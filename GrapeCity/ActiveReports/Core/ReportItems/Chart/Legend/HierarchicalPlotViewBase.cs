/*
 * Forms the abstract base for plots backed by a hierarchical point tree. The constructor asks the
 * subclass to build a root point view from the data model's root point data, then flattens the
 * tree into a cached list of point views through traversal. Traversal and that list exclude the
 * root itself, so callers see only its descendants. The layout policy and value formatter are
 * created on first request and cached.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class HierarchicalPlotViewBase<T0, T1, T2> : PlotView<T0, T1, PlotContext3>, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, IHierarchicalDataView, IHierarchicalMarker, IPlotModel
        where T0 : ICoordinateSystemHostView where T1 : IPlotElement where T2 : IHierarchicalPointView
    {
        /// <summary>
        /// RootPointView must be assigned before CollectPointViews runs, because traversal reads
        /// it. When the data model has no root point data, the root stays default and PointViews is
        /// an empty list.
        /// </summary>
        public HierarchicalPlotViewBase(T0 root, T1 definition, PlotContext3 dataModel)
            : base(root, definition, dataModel)
        {
            RootPointData rootPoint = dataModel._getRootPointData();
            stringFormatting = null;
            // CreateRootPointView is an abstract call made from this constructor, so it runs
            // before any subclass constructor body, and implementations cannot rely on fields that
            // body sets.
            RootPointView = (rootPoint != null) ? CreateRootPointView(rootPoint) : default(T2);
            PointViews = CollectPointViews();
        }

        /// <summary>
        /// Gathers the descendants in traversal order with a null context, and the result is built
        /// once for the lifetime of the view.
        /// </summary>
        private List<IPointView2> CollectPointViews()
        {
            List<IPointView2> points = new List<IPointView2>();
            _traversePointView<IHitItem>((IPointView2 pointView, IHitItem context) =>
            {
                ArrayExtensions.Append(points, new IPointView2[] { pointView });
            }, null);
            return points;
        }

        /// <summary>
        /// Subclasses produce the concrete root view for the tree; it is called only when root data
        /// exists.
        /// </summary>
        protected abstract T2 CreateRootPointView(IHierarchicalPointData rootPointData);

        public IPlotElement _getHierarchicalPlotDefinition()
        {
            return (IPlotElement)_definition;
        }

        public PlotContext3 _getHierarchicalPlotDataModel()
        {
            return dataSource;
        }

        public IHierarchicalPointView _getRootPointView()
        {
            return (IHierarchicalPointView)RootPointView;
        }

        /// <summary>
        /// Resolved from the built-in and plugin policies on first use. If none applies, the field
        /// stays null and resolution is retried on the next call.
        /// </summary>
        public HierarchicalLayoutPolicyBase _getPointViewLayoutPolicy()
        {
            if (pointViewLayoutPolicy == null)
                pointViewLayoutPolicy = HierarchicalPointViewLayoutPolicyBuilder._buildInHierarchicalPointViewLayoutPolicyBuilders().hierarchicalPointViewLayoutPolicy(this, (_definition._plotConfigOption).plugins, _definition._pluginCollection);
            return pointViewLayoutPolicy;
        }

        /// <summary>
        /// Built on first use from the plugin collection, then reused.
        /// </summary>
        public IValueFormatter _stringFormatting()
        {
            if (stringFormatting == null)
                stringFormatting = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, _definition._pluginCollection);
            return stringFormatting;
        }

        /// <summary>
        /// Returns the list captured at construction, which is not rebuilt if RootPointView is
        /// later reassigned.
        /// </summary>
        public override List<IPointView2> _getPointViews()
        {
            return PointViews;
        }

        /// <summary>
        /// Delegates to the root's own hierarchical traversal and filters out the root by
        /// reference, so the callback gets every descendant but never the root. Does nothing when
        /// there is no root.
        /// </summary>
        public override void _traversePointView<TContext>(Handler2<IPointView2, TContext> callback, TContext context)
        {
            if (RootPointView != null)
            {
                IHierarchicalPointView rootView = (IHierarchicalPointView)RootPointView;
                rootView._traverseHierarchicalPointView(new Handler2<IHierarchicalPointView, TContext>((pointView, innerContext) =>
                {
                    if (pointView != rootView)
                        callback(pointView, innerContext);
                }), context);
            }
        }

        /// <summary>
        /// The selection state comes entirely from the root view, and is false without one.
        /// </summary>
        public override bool _hasSelection()
        {
            if (RootPointView != null)
                return RootPointView._hasSelection();
            return false;
        }

        /// <summary>
        /// Null when there is no root or when the root does not answer the point-model interface
        /// query.
        /// </summary>
        public IPointModel2 root
        {
            get
            {
                if (RootPointView != null)
                    return HierarchicalPointModelConverter._toHierarchicalPointModel((IChartElement3)RootPointView);
                return null;
            }
        }

        /// <summary>
        /// Answers its own looked-up identifier and defers every other one to the base plot view.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string _interfaceType)
        {
            if (_interfaceType == ResourceStrings.LookupString("", 59559))
                return this;
            return base.queryInterface(_interfaceType);
        }

        private IValueFormatter stringFormatting;
        private HierarchicalLayoutPolicyBase pointViewLayoutPolicy;
        protected T2 RootPointView;
        protected readonly List<IPointView2> PointViews;
    }
}
