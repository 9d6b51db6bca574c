/*
 * Data-label layout for donut-style cartesian views. Labels are ordered by their slices' sweep
 * angles and then laid out one at a time through the base layout, skipping labels whose point is
 * hidden.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LabelLayoutBase<T> : DataLabelViewLayout<T> where T : CartesianPlotView3
    {
        public LabelLayoutBase(T plotView) : base(plotView)
        {
        }

        public override void _layoutDataLabelViewList(IChartRenderer renderer,
                                                     List<ILabelView> _pointViews,
                                                     IRenderContext context)
        {
            // Every label's point view must be a DonutPointView. The comparator subtracts sweep
            // angles, so sweeps of 30 and 90 give -60, and the narrower slice is laid out first.
            ArrayExtensions.SortWith<ILabelView>(_pointViews, new Func<ILabelView, ILabelView, double>((x, y) =>
            {
                DonutPointView first = (x as IDataPointLabelView)._getPointView() as DonutPointView;
                DonutPointView second = (y as IDataPointLabelView)._getPointView() as DonutPointView;
                return first._getSweepAngle() - second._getSweepAngle();
            }));
            foreach (ILabelView labelView in _pointViews)
            {
                _layoutOnePointViewDataLabelViewList(renderer, labelView, context);
            }
        }

        protected override void _layoutOnePointViewDataLabelViewList(IChartRenderer renderer,
                                                                    ILabelView labelView,
                                                                    IRenderContext context)
        {
            // Hidden points get no layout, matching the default DataLabelRenderer, which also
            // skips them when drawing.
            if (!(labelView as IDataPointLabelView)._getPointView()._isVisible())
            {
                return;
            }
            base._layoutOnePointViewDataLabelViewList(renderer, labelView, context);
        }
    }
}
