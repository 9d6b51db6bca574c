/*
 * Adjusts where error bars attach in a chart and holds a plain numeric offset. ErrorBarAnchor
 * builds on ErrorBarAttachment. It passes items to the base filter only when the view's
 * variability calculator asks to replace the join. It also moves the base attachment point onto
 * the join value along the value axis.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class ErrorBarAnchor : ErrorBarAttachment
    {
        public override bool _filter(IInterfaceQueryable item)
        {
            // Both calculators in ErrorValueCalculator.cs return false here, so with either of
            // them this anchor rejects every item.
            if (this.view._variabilityCalculator._replaceJoin())
            {
                return base._filter(item);
            }
            else
            {
                return false;
            }
        }
        
        public ErrorBarAnchor(IPointView pointView, RendererContext rendererContext) :
            base(pointView, rendererContext)
        {
        }

        protected override IPoint2 GetAttachPoint()
        {
            var point = base.GetAttachPoint();

            if (point != null)
            {
                bool isYRelated = this.view._errorBarOverlayView()._isYRelated();
                var valueAxis = this.view._getAxisBy(isYRelated);

                // If the axis scale cannot map the join value it yields null, and the base point
                // is returned unchanged. Otherwise the point is changed in place: y for a vertical
                // overlay, x for a horizontal one.
                double? join = valueAxis._scaleModel._value(this.view._varibility().JoinValue);

                if (join != null)
                {
                    double joinNotNull = (double)join;

                    if (this.view._errorBarOverlayView()._isVertical())
                    {
                        point.y = joinNotNull;
                    }
                    else
                    {
                        point.x = joinNotNull;
                    }
                }
            }
            return point;
        }
    }

    class ErrorBarOffset : TraverseState, IValueHolder, IHitItem
    {
        double _value;

        public double Value
        {
            get
            {
                return this._value;
            }
            set
            {
                this._value = value;
            }
        }

        public ErrorBarOffset()
        {
            this.Value = 0;
        }
    }

}
