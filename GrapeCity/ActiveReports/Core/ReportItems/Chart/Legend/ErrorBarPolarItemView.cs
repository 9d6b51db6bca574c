/*
 * Builds polar error-bar shapes for one point. UpdateContents feeds the signed plus and minus
 * offsets to BuildErrorShape. BuildErrorShape picks a radial axis from the swap state and the
 * overlay's y relation. One branch yields an ArrowShape sized by the scaled distance along the
 * horizontal radial axis. The other yields an ArcShape whose sweep is the scaled difference on the
 * vertical radial axis. _plus and _minus read the stored shapes back, and CreateAttachmentAgents
 * registers the point and error-bar overlay attachments.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ErrorBarPolarItemView<T0, T1, T2> : ErrorBarPointViewBase<T0, T1, T2>, IErrorBarPointView, ItemView, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IOverlayView2
        where T0 : IErrorBar
        where T1 : IOverlayDefinition
        where T2 : ICartesianOverlayView, IDefinitionProvider<T1>, IDataSource<T0>
    {
        public ErrorBarPolarItemView(T2 a, GroupView b, IVariabilityCalculator c, IVariabilityResult d, IPointView e) : base(a, b, c, d, e)
        {
        }

        /// <summary>
        /// Returns null when the positive holder is absent; otherwise it returns whatever content
        /// UpdateContents last stored there.
        /// </summary>
        public IAttachmentAxis _plus()
        {
            int a;
            if (positiveElements != null)
            {
                a = 0;
            }
            else
            {
                a = 1;
            }

            if (a == 0)
            {
                return positiveElements._getContent();
            }

            return null;
        }

        /// <summary>
        /// Same rule as _plus, applied to the negative holder.
        /// </summary>
        public IAttachmentAxis _minus()
        {
            int a;
            if (negativeElements != null)
            {
                a = 0;
            }
            else
            {
                a = 1;
            }

            if (a == 0)
            {
                return negativeElements._getContent();
            }

            return null;
        }

        protected override AttachmentAgentRegistry CreateAttachmentAgents(IPointView a)
        {
            AttachmentAgent[] b = new AttachmentAgent[EmbeddedArrays.GetInt(2)];
            b[EmbeddedArrays.GetInt(0)] = new PointOverlayAttachment(a, this);
            b[EmbeddedArrays.GetInt(1)] = new ErrorBarOverlayAttachment(a, this);
            return new AttachmentAgentRegistry(b);
        }

        /// <summary>
        /// The as cast yields null when the group's vertical axis view is not radial, and callers
        /// then dereference that null.
        /// </summary>
        private IRadialAxisView GetVerticalAxisView()
        {
            return groupView._getCartesianGroupView()._verticalAxisView() as IRadialAxisView;
        }


        private IRadialAxisView GetHorizontalAxisView()
        {
            return groupView._getCartesianGroupView()._horizontalAxisView() as IRadialAxisView;
        }


        /// <summary>
        /// A NaN value skips that direction and leaves its holder as it was. The minus amount is
        /// negated so that BuildErrorShape always sees a signed offset.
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

        private IAttachmentAxis BuildErrorShape(double a)
        {
            bool b = _errorBarOverlayView()._isYRelated();
            T0 e = GetOption();
            bool c = e.endCap;
            System.Nullable<double> d = _varibility().JoinValue;

            // The swap state is tested against an embedded constant and then compared with the y
            // relation. When that test passes, the error lies along the horizontal radial axis and
            // is drawn as a straight arrow.
            if ((IsSwapped() ? 1 : 0) == EmbeddedArrays.GetInt(0) != b)
            {
                IRadialAxisView p = GetHorizontalAxisView();
                ArrowShape q = new ArrowShape((!(a >= EmbeddedArrays.GetDouble(0)) ? 1 : 0) == EmbeddedArrays.GetInt(0), c);
                System.Nullable<double> r = p._scaleModel._value(d);
                System.Nullable<double> s;
                if (!d.HasValue)
                {
                    s = default(System.Nullable<double>);
                }
                else
                {
                    s = p._scaleModel._value(d.Value + a);
                }

                // The length is set only when both scaled values exist; with a missing join value
                // the arrow keeps its default length. For example, scaled values of 40 and 55 give
                // a length of 15.
                if (r.HasValue && s.HasValue)
                {
                    double t = s.Value - r.Value;
                    q.Length = MathHelper.abs(t);
                }

                return q;
            }

            IRadialAxisView f = GetVerticalAxisView();
            System.Nullable<double> g = f._scaleModel._value(d);
            System.Nullable<double> h;
            if (!d.HasValue)
            {
                h = default(System.Nullable<double>);
            }
            else
            {
                IAxisScaleModel y = f._scaleModel;
                h = y._value(d.Value + a);
            }

            // This subtraction yields null when either scaled value is missing, and the arc then
            // keeps its default sweep.
            System.Nullable<double> i = h - g;
            // The offset is compared with an embedded constant. One side uses i as the sweep; the
            // other uses -i together with the opposite direction flag, so a bar on either side can
            // still be drawn with the same sweep magnitude.
            if (a >= EmbeddedArrays.GetDouble(0))
            {
                ArcShape n = new ArcShape(EmbeddedArrays.GetInt(1) != 0, c);
                if (i.HasValue)
                {
                    n.sweep = i.Value;
                }

                return n;
            }

            ArcShape o = new ArcShape(EmbeddedArrays.GetInt(0) != 0, c);
            if (i.HasValue)
            {
                o.sweep = -i.Value;
            }

            return o;
        }
    }
}
