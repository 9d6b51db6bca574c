/*
 * Common base for annotation overlay views inside a cartesian group. The constructor creates the
 * concrete annotation through the abstract CreateAnnotation, installs it with _updateAnnotation
 * and then applies the option's offset. Hit tests are answered from the annotation's shape.
 * Per-axis checks compare a value with the scale bounds of the group's x or y axis.
 */
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class AnnotationOverlayViewBase<T0, T1, T2> : AnnotationViewBase<T0, T1, T2>, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, LineAnnotationView, ItemView where T0 : IAnnotation2 where T1 : IOverlayDefinition where T2 : AnnotationOverlayHost, IDefinitionProvider<T1>, IDataSource<T0>
    {
        /// <summary>
        /// Group the view belongs to; _getCartesianGroupView and both axis range checks reach the
        /// axes through it.
        /// </summary>
        protected readonly GroupView cartesianGroup;

        protected abstract IAnnotation CreateAnnotation();

        /// <summary>
        /// CreateAnnotation runs here, before any derived constructor body, so overrides may rely
        /// on cartesianGroup but not on fields that derived constructors set.
        /// </summary>
        public AnnotationOverlayViewBase(T2 host, GroupView group) : base(host)
        {
            cartesianGroup = group;
            _updateAnnotation(CreateAnnotation());
            // The offset is applied only when an annotation was created and the option's offset
            // parses to a point.
            IPoint offset = ChartGeometryHelpers._parseCoordinateValue(GetOption().offset);
            if (annotation != null && offset != null)
            {
                annotation.xOffset = offset.x;
                annotation.yOffset = offset.y;
            }
        }

        /// <summary>
        /// By default no x or y values are reported; coordinate-bound subclasses override these.
        /// </summary>
        public virtual List<double> _xs() { return null; }
        public virtual List<double> _ys() { return null; }

        /// <summary>
        /// Only the view's own z level produces results. A hit on the annotation yields a
        /// ChartPointElement for the tested point, with this view as both source arguments and an
        /// element type read from EmbeddedArrays, and a supplied filter can still reject it.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
        {
            if (_zLevel != zLevel)
            {
                return null;
            }
            IAnnotation current = annotation;
            if (current != null && current._contains(point.x, point.y))
            {
                IHitTestResult result = new ChartPointElement(point, this, this, (GrapeCity.DataVisualization.Options.ElementType)EmbeddedArrays.GetInt(32), null);
                if (filter != null && !filter.predicate(result))
                {
                    return null;
                }
                return result;
            }
            return null;
        }

        /// <summary>
        /// A null value returns the EmbeddedArrays index 0 flag at once. A value above a set
        /// maximum or below a set minimum of the x axis scale returns the index 1 flag. Any other
        /// case, including a missing axis or unset bounds, returns the index 0 flag. For example,
        /// with bounds 0 to 10, a value of 12 takes the maximum branch and a value of 5 falls
        /// through.
        /// </summary>
        protected bool IsWithinXAxisRange(double? value)
        {
            if (!value.HasValue)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            IAxisView axis = _getCartesianGroupView()._xAxisView();
            double? maximum = null;
            double? minimum = null;
            if (axis != null)
            {
                maximum = axis._scaleModel._maximum;
                minimum = axis._scaleModel._minimum;
            }
            if (maximum.HasValue && value > maximum)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            if (minimum.HasValue && value < minimum)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// Same comparison as IsWithinXAxisRange, made against the y axis scale of the cartesian
        /// group.
        /// </summary>
        protected bool IsWithinYAxisRange(double? value)
        {
            if (!value.HasValue)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            IAxisView axis = _getCartesianGroupView()._yAxisView();
            double? maximum = null;
            double? minimum = null;
            if (axis != null)
            {
                maximum = axis._scaleModel._maximum;
                minimum = axis._scaleModel._minimum;
            }
            if (maximum.HasValue && value > maximum)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            if (minimum.HasValue && value < minimum)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// Resolves the cartesian group view through the stored group on each call.
        /// </summary>
        public CartesianGroupView _getCartesianGroupView() { return cartesianGroup._getCartesianGroupView(); }
    }
}
