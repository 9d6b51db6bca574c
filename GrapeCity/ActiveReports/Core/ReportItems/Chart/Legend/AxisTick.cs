/*
 * An axis label tied to a numeric tick position, built on the templated axis label base. Its label
 * getter can replace the text with one resolved for the tick. The key hash combines keys, value
 * and that label. Drawing is wrapped in a clipping group whenever `_setClipping` has stored a
 * region beforehand.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class AxisTick : TemplatedAxisLabel, ILabelClippingView, IAxisPart, IAxisLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IRotatableLabelView, ITextLabelView, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ILabelModel, ITickValue
    {
        private double _tick;
        private IRegion _clipping;

        public double Tick
        {
            get
            {
                return _tick;
            }
            private set
            {
                _tick = value;
            }
        }

        public AxisTick(IAxisView a, string b, double c, ChartValue d, global::System.Collections.Generic.List<ChartValue> e, global::System.Collections.Generic.List<string> f = null) : base(a, b, d, e, f)
        {
            Tick = c;
        }

        public override string label
        {
            get
            {
                // Text is resolved again only when the axis scale type casts to 0 and
                // `ContainsValue` accepts `Tick`. The result is stored in `pqr`, so a null result
                // keeps the earlier text, and later calls return the last stored text.
                IAxisView a = _getAxisView();
                if ((int)a._getScaleType() == 0)
                {
                    if (ContainsValue(Tick, a))
                    {
                        string b = ResolveLabelText();
                        if (b != null)
                        {
                            pqr = b;
                        }
                    }
                }

                return pqr;
            }
        }

        protected override string ComputeKeyHash()
        {
            // The keys are joined with a separator looked up from resources, then value and label
            // are appended before hashing. Reading label here can update `pqr` first.
            return HashHelper._hashCode((ChartValue)ArrayExtensions.Join<ChartValue>(_keys, ResourceStrings.LookupString("", 57880)) + value + label);
        }

        public void _setClipping(IRegion a)
        {
            _clipping = a;
        }

        /// <summary>
        /// Calls the base drawing directly so the override below can reuse it without re-entering
        /// itself.
        /// </summary>
        private void DrawTickLabel(IChartRenderer a, IRenderContext b)
        {
            base.__nb50c70715eb4c08cb9cacfe3(a, b);
        }

        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer a, IRenderContext b)
        {
            // With a clip region, the base drawing runs inside a group clipped to it, using the
            // renderer the group passes to the callback. Without one it draws straight through.
            if (_clipping != null)
            {
                a.drawGroup(null, _clipping, null, renderer => DrawTickLabel(renderer, b));
            }
            else
            {
                DrawTickLabel(a, b);
            }
        }
    }
}
