/*
 * Animatable transform state for a text shape, made of connector bounds plus a text string and a
 * flag recording whether the last Lerp moved the geometry. Lerp interpolates geometry only when
 * the two endpoints' connection points differ. It always blends the text through
 * ChartInterpolation.ReplaceWithFormat with the same fraction. Equality needs another TextPlotData
 * with identical text before the base geometry is compared, and clone copies through assign.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextPlotData : ConnectorBounds, ITextShape2, IPositionedShape, IRotatableShape, ITransform2, IEqualityChecker<ITransform2>, ICloneable<ITransform2>
    {
        private bool? lerped;
        private string text;
        public override void Reset()
        {
            base.Reset();
            // Null lerped means neither Lerp nor assign has set the flag since the reset.
            this.lerped = null;
            this.text = null;
        }
        public override void assign(ITransform2 a)
        {
            base.assign(a);
            // The source must implement ITextShape2, because otherwise the as-cast yields null and
            // the _getText call throws.
            ITextShape2 b = a as ITextShape2;
            if (b._getText() != null)
            {
                this.text = b._getText();
            }
            this.text = b._getText();
            this.lerped = b._getLerped();
        }
        /// <summary>
        /// Both endpoints must implement ITextShape2, for the same reason as in assign.
        /// </summary>
        public override void Lerp(ITransform2 a, ITransform2 b, double c)
        {
            ITextShape2 d = a as ITextShape2;
            ITextShape2 e = b as ITextShape2;
            if (!d._getConnectionPoint().equalsWith(e._getConnectionPoint()))
            {
                this.lerped = new bool?(true);
                base.Lerp((ITransform2)d, (ITransform2)e, c);
            }
            else
            {
                // Equal connection points leave the base geometry as it is and record that no
                // position interpolation happened.
                this.lerped = new bool?(false);
            }
            // The text is blended even when the position is not.
            this.text = ChartInterpolation.ReplaceWithFormat(d._getText(), e._getText(), c);
        }
        public override bool equalsWith(ITransform2 a)
        {
            TextPlotData b = a as TextPlotData;
            if (b != null && this.text == b._getText())
            {
                return base.equalsWith(b);
            }
            return false;
        }
        public string _getText()
        {
            return this.text;
        }
        public void _setText(string a)
        {
            this.text = a;
        }
        public bool? _getLerped()
        {
            return this.lerped;
        }
        public override ITransform2 clone()
        {
            TextPlotData a = new TextPlotData();
            a.assign(this);
            return a;
        }
    }
}
