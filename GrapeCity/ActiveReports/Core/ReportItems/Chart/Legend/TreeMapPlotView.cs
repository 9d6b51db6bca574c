/*
 * Lays out, draws and hit-tests a tree map whose points form a tree rooted at a point view built
 * from hierarchical data. The constructor resolves a point space policy and a point visibility
 * policy from the plot's plugins, and point views can fetch them through the public getters.
 * Layout applies plot styles inside a saved transform, sizes the root to the given rectangle and
 * then runs the base layout. Drawing renders the whole tree once, then redraws floated, selected
 * and hovered points so they end up on top.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using DataVisualizationoffice = GrapeCity.DataVisualization.Chart;

    internal class TreeMapPlotView<T0, T1> : HierarchicalPlotViewBase<T0, T1, GroupPointView>, IHierarchicalDataView, IPlotView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IIdentifiableView, ISelectableView, IPlotDefinitionProvider, ILabelTraversal, IAnnotatable, IAnnotationTarget, IAnnotationHost, IDataCollection, GroupPointMarker
        where T0 : ICoordinateSystemHostView
        where T1 : ITreeMapPlotLayout
    {
        /// <summary>
        /// Both policies are resolved once in the constructor and only read afterwards through the
        /// getters.
        /// </summary>
        private readonly IDonutGeometry pointSpacePolicy;
        private readonly IPointVisibilityRule pointVisibilityPolicy;
        /// <summary>
        /// Built lazily by GetTextStyle and then reused for every Draw call.
        /// </summary>
        private IStyle2 textStyle;

        public TreeMapPlotView(T0 a, T1 b, PlotContext3 c) : base(a, b, c)
        {
            pointSpacePolicy = PointSpacePolicyBuilder._buildInPointSpacePolicyBuilders()._pointSpacePolicy(this, b._plotConfigOption.plugins, b._pluginCollection);
            pointVisibilityPolicy = CreatePointVisibilityPolicy(b);
        }

        protected override string ComputeViewKey()
        {
            var a = base.ComputeViewKey();
            // Hashes the base key with a fixed prefix, so this view's key differs from the key the
            // base would produce for the same input.
            return HashHelper._hashCode("TextMarkView" + a);
        }

        protected override GroupPointView CreateRootPointView(IHierarchicalPointData a)
        {
            // The root point view gets this plot view as owner and a null parent.
            return new TreeMapPointView(this, null, a);
        }

        /// <summary>
        /// Creates the style on the first call, with a null font style and empty strings, and
        /// caches it; Draw applies it first so that later style options override it.
        /// </summary>
        protected IStyle2 GetTextStyle()
        {
            if (textStyle == null)
            {
                textStyle = StyleBuilder._buildTextStyle(null, default(DataVisualizationoffice.FontStyle?), "", "");
            }

            return textStyle;
        }

        private IPointVisibilityRule CreatePointVisibilityPolicy(IPlotDefinition a)
        {
            IPointVisibilityRule b = VisibilityBuilders._buildInPointVisibilityPolicyBuilders().pointVisibilityPolicy(this, a._plotConfigOption.plugins, a._pluginCollection);
            // Falls back to DefaultVisibilityPolicy when no plugin builder supplies one, so this
            // method never returns null.
            if (b == null)
            {
                return new DefaultVisibilityPolicy();
            }

            return b;
        }

        public override IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            // A view on another z level answers null at once, without consulting the base hit
            // test.
            if (_zLevel != b)
            {
                return null;
            }
            IRectangle rectangle = _rectangle();
            if (rectangle != null)
            {
                if (rectangle.contains(a))
                {
                    GroupPointView root = RootPointView;
                    if (root != null)
                    {
                        // A hit on a point wins; the base hit test runs only when the point lies
                        // outside the rectangle, there is no root, or no point was hit.
                        var candidate = root._hitTest(a, b, c);
                        if (candidate != null)
                        {
                            return candidate;
                        }
                    }
                }
            }
            return base._hitTest(a, b, c);
        }

        protected override void LayoutCore(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            GroupPointView root = RootPointView;
            // Without a root nothing is laid out, and the base LayoutCore is skipped as well.
            if (root != null)
            {
                // Styles are applied between beginTransform and restoreTransform so they do not
                // leak into rendering that happens after this view.
                a.beginTransform();

                ChartStyleConverter._applyDataPointStyleOption(a, _definition._plotConfigOption.style);
                ChartStyleConverter._applyTextStyleOption(a, _definition._plotConfigOption.textStyle);

                root._setLayoutRectangle(b);
                root._layout(a, c);

                a.restoreTransform();

                base.LayoutCore(a, b, c);
            }
        }

        public ITreeMapPlotLayout _getTreeMapPlotDefinition()
        {
            return _definition;
        }

        public GroupPointView _getRootTreeMapPointView()
        {
            return RootPointView;
        }

        public IDonutGeometry _getPointSpacePolicy()
        {
            return pointSpacePolicy;
        }

        public IPointVisibilityRule _getPointVisibilityPolicy()
        {
            return pointVisibilityPolicy;
        }

        public override void Draw(IChartRenderer a, IRenderContext b)
        {
            GroupPointView root = RootPointView;
            if (root != null)
            {
                var selectedPoints = new List<IHierarchicalPointView>();
                var hoverPoints = new List<IHierarchicalPointView>();
                var floatedPoints = new List<IHierarchicalPointView>();

                a.beginTransform();

                StyleBuilder._clearStyle(a);

                StyleBuilder._applyAllStyle(a, GetTextStyle());

                ChartStyleConverter._applyStyleOption(a, _definition._getDvConfigOption().style);
                ChartStyleConverter._applyTextStyleOption(a, _definition._getDvConfigOption().textStyle);

                ChartStyleConverter._applyDataPointStyleOption(a, _definition._plotConfigOption.style);
                ChartStyleConverter._applyTextStyleOption(a, _definition._plotConfigOption.textStyle);

                // Each point lands in at most one list, with priority selected, then hover, then
                // floated; a point that is both selected and hovered goes only into
                // selectedPoints.
                root._traverseHierarchicalPointView<IHitItem>((visual, item) =>
                    {
                        if (visual._isSelected() == true)
                        {
                            selectedPoints.Add(visual);
                            return;
                        }

                        if (visual._isHover() == true)
                        {
                            hoverPoints.Add(visual);
                            return;
                        }

                        if (visual._floated == true)
                        {
                            floatedPoints.Add(visual);
                            return;
                        }
                    }, null);

                // The flag is set only for the full tree pass and cleared before the redraw
                // passes, so those passes run with it false.
                b._ignored = true;

                root._render(a, b);

                b._ignored = false;

                // The passes run floated, then selected, then hovered, so hovered points are drawn
                // last and appear above everything else.
                foreach (var visual in floatedPoints)
                {
                    visual._render(a, b);
                }

                foreach (var visual in selectedPoints)
                {
                    visual._render(a, b);
                }

                foreach (var visual in hoverPoints)
                {
                    visual._render(a, b);
                }

                a.restoreTransform();
            }
        }
    }
}
