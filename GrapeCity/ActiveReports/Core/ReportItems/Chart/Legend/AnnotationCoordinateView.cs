/*
 * A view base for annotations anchored either to one plot coordinate or to a data point view.
 * _bindCoordinateValue stores a coordinate and binds a registry built around the cartesian group.
 * _bindPointView binds to the point view's own registry and makes it the parent view when that
 * bind succeeds. _coordinateValue returns the stored coordinate with rule overrides applied, and
 * _xs, _ys, _isVisible and queryInterface all read through it.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class AnnotationCoordinateView<T0, T1, T2> : AnnotationOverlayViewBase<T0, T1, T2>, LineAnnotationView, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ItemView, IPointContainerView where T0 : IAnnotation2 where T1 : IOverlayDefinition where T2 : AnnotationOverlayHost, IDefinitionProvider<T1>, IDataSource<T0>
    {
        /// <summary>
        /// Coordinate set by _bindCoordinateValue; while it is null, _coordinateValue, _xs and _ys
        /// all return null.
        /// </summary>
        private IPoint coordinate;

        public AnnotationCoordinateView(T2 host, GroupView group) : base(host, group) {}

        public IPoint _coordinateValue()
        {
            if (coordinate != null)
            {
                // Rule values are written to the result of _clone rather than to the stored field,
                // so each call starts again from the bound coordinate.
                IPoint point = coordinate._clone();
                System.Nullable<double> x = StringHelper._toNumberOrNull(GetRuleValue(ResourceStrings.LookupString("", 59880), point.x, EmbeddedArrays.GetInt(1) != 0));
                System.Nullable<double> y = StringHelper._toNumberOrNull(GetRuleValue(ResourceStrings.LookupString("", 61765), point.y, EmbeddedArrays.GetInt(1) != 0));
                // Both overrides apply together or not at all: if either rule value is not
                // numeric, the point keeps both of its bound coordinates.
                if (x.HasValue && y.HasValue)
                {
                    point.x = x.Value;
                    point.y = y.Value;
                }
                return point;
            }
            return null;
        }

        /// <summary>
        /// Yields a one-element list holding the current x, or null rather than an empty list when
        /// no coordinate is bound.
        /// </summary>
        public override System.Collections.Generic.List<double> _xs()
        {
            IPoint point = _coordinateValue();
            if (point != null)
            {
                return new System.Collections.Generic.List<double>() { point.x };
            }
            return null;
        }

        public override System.Collections.Generic.List<double> _ys()
        {
            IPoint point = _coordinateValue();
            if (point != null)
            {
                return new System.Collections.Generic.List<double>() { point.y };
            }
            return null;
        }

        /// <summary>
        /// Builds a registry whose agent array holds a CartesianPointAttachment for the cartesian
        /// group view; the array's size and the slot used are read from EmbeddedArrays.
        /// </summary>
        public AttachmentAgentRegistry _getAttachmentAgentManager()
        {
            AttachmentAgent[] agents = new AttachmentAgent[EmbeddedArrays.GetInt(1)];
            agents[EmbeddedArrays.GetInt(0)] = new CartesianPointAttachment(cartesianGroup._getCartesianGroupView());
            return new AttachmentAgentRegistry(agents);
        }

        /// <summary>
        /// Asks the point view for its own registry and binds to it under a looked-up key. Only a
        /// successful bind makes the point view parentView, which _isVisible then consults; a null
        /// point view is ignored.
        /// </summary>
        public virtual void _bindPointView(IPointView pointView)
        {
            if (pointView != null)
            {
                AttachmentAgentRegistry registry = pointView._getAttachmentAgentManager();
                if (_bindAttachmentManager(registry, ResourceStrings.LookupString("", 60533)))
                {
                    parentView = pointView;
                }
            }
        }

        /// <summary>
        /// A null point leaves any earlier coordinate in place; the result of the bind is not
        /// checked here.
        /// </summary>
        public virtual void _bindCoordinateValue(IPoint point)
        {
            if (point != null)
            {
                coordinate = point;
                AttachmentAgentRegistry registry = _getAttachmentAgentManager();
                _bindAttachmentManager(registry, ResourceStrings.LookupString("", 61959));
            }
        }

        /// <summary>
        /// Checks run in order. A hidden parent view returns an EmbeddedArrays-derived result, as
        /// does a coordinate flagged by either axis range check; only otherwise does the base
        /// visibility decide.
        /// </summary>
        public override bool _isVisible()
        {
            IView parent = parentView;
            if (parent != null && !parent._isVisible())
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            IPoint point = _coordinateValue();
            if (point != null && (IsWithinXAxisRange(point.x) || IsWithinYAxisRange(point.y)))
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            return base._isVisible();
        }

        /// <summary>
        /// Returns the rule-adjusted coordinate only when both the requested name and AttachmentKey
        /// match looked-up keys, so a view with no coordinate answers null there; any other request
        /// goes to the base.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 62899) && AttachmentKey == ResourceStrings.LookupString("", 62836))
            {
                return _coordinateValue();
            }
            return base.queryInterface(interfaceName);
        }
    }
}
