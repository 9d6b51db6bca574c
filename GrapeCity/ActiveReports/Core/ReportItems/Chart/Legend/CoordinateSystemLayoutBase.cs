/*
 * Holds the template shared by coordinate-system layout policies and the plugin lookup that picks
 * one. _layoutCoordinateSystem lets a subclass choose the view type it handles through
 * SelectCoordinateSystem, and it reaches LayoutCore only when that view is non-null.
 * CutViewRectByClientRect is a helper that shrinks a view rectangle in place to fit a client
 * rectangle. CoordinateSystemLayoutCollection is a lazily created shared resolver that asks each
 * provider in turn for a policy and returns the first non-null one.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class CoordinateSystemLayoutBase<TView> : ICoordinateSystemLayoutPolicy where TView : ICoordinateSystemView
    {
        protected abstract TView SelectCoordinateSystem(ICoordinateSystemView coordinateSystem);
        protected abstract ICoordinateSystemLayout2 LayoutCore(TView view, IChartRenderer renderer, IRenderContext context, IRectangle rect);

        /// <summary>
        /// A null result means this policy does not handle the view, so LayoutCore only ever
        /// receives a view that SelectCoordinateSystem accepted.
        /// </summary>
        public ICoordinateSystemLayout2 _layoutCoordinateSystem(IChartRenderer renderer, IRectangle rect, IRenderContext context, ICoordinateSystemView coordinateSystem)
        {
            TView view = SelectCoordinateSystem(coordinateSystem);
            if (view != null)
            {
                return LayoutCore(view, renderer, context, rect);
            }
            return null;
        }

        /// <summary>
        /// Mutates viewRect directly, and the four checks run in sequence on that same object, so
        /// later checks see earlier changes. Left and top overflow shrink the size and also move
        /// the edge to the client edge; right and bottom overflow only shrink the size. Example:
        /// left 10 and width 100 against a client left of 20 gives an offset of 10. The candidate
        /// width of 90 goes through MathHelper.huv with EmbeddedArrays.GetDouble(0), and left
        /// becomes 20.
        /// </summary>
        protected virtual void CutViewRectByClientRect(IRectangle viewRect, IRectangle clientRect)
        {
            if (viewRect.left < clientRect.left)
            {
                double leftOffset = clientRect.left - viewRect.left;
                viewRect.width = MathHelper.huv(EmbeddedArrays.GetDouble(0), viewRect.width - leftOffset);
                viewRect.left = clientRect.left;
            }
            if (viewRect.right > clientRect.right)
            {
                double rightOffset = viewRect.right - clientRect.right;
                viewRect.width = MathHelper.huv(EmbeddedArrays.GetDouble(0), viewRect.width - rightOffset);
            }
            if (viewRect.top < clientRect.top)
            {
                double topOffset = clientRect.top - viewRect.top;
                viewRect.height = MathHelper.huv(EmbeddedArrays.GetDouble(0), viewRect.height - topOffset);
                viewRect.top = clientRect.top;
            }
            if (viewRect.bottom > clientRect.bottom)
            {
                double bottomOffset = viewRect.bottom - clientRect.bottom;
                viewRect.height = MathHelper.huv(EmbeddedArrays.GetDouble(0), viewRect.height - bottomOffset);
            }
        }

        protected CoordinateSystemLayoutBase()
        {
        }
    }

    internal class CoordinateSystemLayoutCollection : PluginModelResolver<ICoordinateSystemViewLayoutPolicyProvider>
    {
        private static CoordinateSystemLayoutCollection instance;
        public const string _pluginType = "CoordinateSystemLayout";

        /// <summary>
        /// Synchronized makes concurrent first calls create a single shared collection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static CoordinateSystemLayoutCollection _defaultBuildInCoordinateSystemLayoutBuilderCollection()
        {
            if (instance == null)
            {
                instance = new CoordinateSystemLayoutCollection(new List<ICoordinateSystemViewLayoutPolicyProvider>(), ResourceStrings.LookupString("GrapeCity.ActiveReports.Core.ReportItems.Chart.I.cxc._defaultBuildInCoordinateSystemLayoutBuilderCollection()", 57510));
            }
            return instance;
        }

        public CoordinateSystemLayoutCollection(List<ICoordinateSystemViewLayoutPolicyProvider> providers, string name)
            : base(providers, name)
        {
        }

        protected override ICoordinateSystemViewLayoutPolicyProvider CreateModel(IPluginInfo plugin)
        {
            if (plugin is ICoordinateSystemViewLayoutPolicyProvider)
            {
                return (plugin as ICoordinateSystemViewLayoutPolicyProvider);
            }
            return null;
        }

        /// <summary>
        /// Each provider gets the view together with its own option, and a null policy passes the
        /// request to the next provider. If no provider returns a policy, the result is null; there
        /// is no built-in fallback here.
        /// </summary>
        public ICoordinateSystemLayoutPolicy _coordinateSystemLayoutPolicy(ICoordinateSystemView coordinateSystem, List<IPlugin> plugins, PluginRegistry registry = default(PluginRegistry))
        {
            foreach (OrderedOption<ICoordinateSystemViewLayoutPolicyProvider> option in this.ResolveOptions(plugins, registry))
            {
                ICoordinateSystemLayoutPolicy policy = option.Item._buildCoordinateSystemViewLayoutPolicy(coordinateSystem, option.option);
                if (policy != null)
                {
                    return policy;
                }
            }
            return null;
        }
    }
}
