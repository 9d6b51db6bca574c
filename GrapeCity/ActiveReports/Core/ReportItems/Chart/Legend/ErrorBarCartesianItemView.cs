/*
 * Turns an error-bar point's variability into cartesian shapes. UpdateContents reads the plus and
 * minus values, and BuildErrorShape turns each signed offset into an ErrorBarShape. The shape's
 * bar length is measured in the axis scale's output units around the join value. Each result is
 * stored in the positive or negative element holder inherited from the base view.
 * CreateAttachmentAgents registers the anchor and attachment agents that tie this view to its
 * point view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ErrorBarCartesianItemView<T0, T1, T2> : ErrorBarPointViewBase<T0, T1, T2>, IErrorBarPointView, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IErrorBarCartesianView
        where T0 : IErrorBar
        where T1 : IOverlayDefinition
        where T2 : ICartesianOverlayView, IDefinitionProvider<T1>, IDataSource<T0>
    {
        public ErrorBarCartesianItemView(T2 a, GroupView b, IVariabilityCalculator c, IVariabilityResult d, IPointView e) : base(a, b, c, d, e)
        {
        }

        /// <summary>
        /// Called by the base view with the point view this error bar belongs to; both agents
        /// receive that same point view and this view.
        /// </summary>
        protected override AttachmentAgentRegistry CreateAttachmentAgents(IPointView a)
        {
            AttachmentAgent[] b = new AttachmentAgent[EmbeddedArrays.GetInt(2)];
            b[EmbeddedArrays.GetInt(0)] = new ErrorBarAnchor(a, this);
            b[EmbeddedArrays.GetInt(1)] = new ErrorBarAttachment(a, this);
            return new AttachmentAgentRegistry(b);
        }


        /// <summary>
        /// A true argument means the error runs along the y direction and selects the y axis view;
        /// false selects the x axis view.
        /// </summary>
        public IAxisView _getAxisBy(bool a)
        {
            IAxisView b;
            CartesianGroupView c = groupView._getCartesianGroupView();
            int d;
            if (a)
            {
                d = 0;
            }
            else
            {
                d = 1;
            }

            if (d == 0)
            {
                b = c._yAxisView();
            }
            else
            {
                b = c._xAxisView();
            }

            return b;
        }


        /// <summary>
        /// A NaN value means there is no error in that direction, so that holder keeps whatever
        /// content it already had. The minus amount is negated so that BuildErrorShape always
        /// receives an offset signed relative to the join value.
        /// </summary>
        protected override void UpdateContents()
        {
            if ((!NumberUtil.isNaN(_varibility().PlusValue) ? 0 : 1) == 0)
            {
                positiveElements._setContent(BuildErrorShape(_varibility().PlusValue));
            }

            int a;
            if (!NumberUtil.isNaN(_varibility().minus))
            {
                a = 0;
            }
            else
            {
                a = 1;
            }

            if (a == 0)
            {
                negativeElements._setContent(BuildErrorShape(-_varibility().minus));
            }
        }


        /// <summary>
        /// The bar length is the scaled distance between the join value and the join value plus the
        /// offset. For example, if the scale maps 10 to 100 and 12 to 120, a join value of 10 and
        /// an offset of 2 give a length of 20. If 8 maps to 80, an offset of -2 also gives 20,
        /// because only the absolute difference is kept.
        /// </summary>
        private IAttachmentAxis BuildErrorShape(double a)
        {
            bool b = GetOption().endCap;
            bool c = _errorBarOverlayView()._isYRelated();
            IAxisView j = _getAxisBy(c);
            System.Nullable<double> d = _varibility().JoinValue;
            // The direction flag comes from a sign test on the offset, so the positive and
            // negative bars can differ in direction while sharing one length rule.
            ErrorBarShape e = new ErrorBarShape(c, (!(a >= EmbeddedArrays.GetDouble(0)) ? 1 : 0) == EmbeddedArrays.GetInt(0), b);
            System.Nullable<double> f = j._scaleModel._value(d);
            IAxisScaleModel k = j._scaleModel;
            int l;
            if (d.HasValue)
            {
                l = 0;
            }
            else
            {
                l = 1;
            }

            // When the join value or either scaled value is missing, an embedded constant is used
            // in its place, so a length is always computed rather than left unset.
            System.Nullable<double> g = k._value((l != 0 ? EmbeddedArrays.GetDouble(0) : d.Value) + a);
            int n;
            if (g.HasValue)
            {
                n = 0;
            }
            else
            {
                n = 1;
            }

            double o = (n != 0 ? EmbeddedArrays.GetDouble(0) : g.Value) - (!f.HasValue ? EmbeddedArrays.GetDouble(0) : f.Value);
            e.barLen = MathHelper.abs(o);
            return e;
        }
    }
}
