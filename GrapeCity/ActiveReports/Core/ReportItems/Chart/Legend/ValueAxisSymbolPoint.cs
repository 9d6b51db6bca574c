/*
 * Places a symbol point on the value axis of its category: the plot must support IClipping to
 * supply that axis, and the point's value is mapped through the axis scale onto the centre line of
 * the axis. It also builds a legend-item data label view when the point has a data label.
 */
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Chart.DataLabels;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueAxisSymbolPoint<TSeries, TDataPoint> : SymbolPointBase<TSeries, TDataPoint> where TSeries : ParallelSeriesView where TDataPoint : DataPoint3
    {
        public ValueAxisSymbolPoint(TSeries series, CategoryValue category, TDataPoint dataPoint)
            : base(series, category, dataPoint)
        {
        }

        protected override IPoint2 ComputeLocation()
        {
            var plotView = _getParallelSeriesView()._getParallelPlotView();
            if (plotView is IClipping)
            {
                var axisView = (plotView as IClipping)._getAxisView(_getCategoryValue());
                if (axisView != null)
                {
                    var rect = axisView._getAxisLineRectangle();
                    // A missing axis line rectangle or a value the scale cannot map returns null,
                    // which hides the point at layout.
                    if (rect == null)
                    {
                        return null;
                    }

                    double? num = _getValue()._value();
                    // With swapped axes the scaled value becomes x and y is the vertical centre of
                    // the axis line; otherwise x is the horizontal centre and the scaled value
                    // becomes y, so left 40 and width 4 give x 42.
                    if (ShouldSwapAxes())
                    {
                        double? num2 = axisView._scaleModel._value(num);
                        if (num2 == null)
                        {
                            return null;
                        }

                        double y = (rect.top + rect.height / 2.0);
                        var point = GeometryFactory.buildPoint(num2.Value, y);
                        return point;
                    }
                    else
                    {
                        double x = (rect.left + rect.width / 2.0);
                        double? num3 = axisView._scaleModel._value(num);
                        if (num3 == null)
                        {
                            return null;
                        }

                        var point2 = GeometryFactory.buildPoint(x, num3.Value);
                        return point2;
                    }
                }
            }

            return null;
        }

        public override ILabelView _createDataLabelView(DataLabelModel model)
        {
            var label = _dataLabel();
            if (label != null)
            {
                return new LegendItemBuilder3<ValueAxisSymbolPoint<TSeries, TDataPoint>, DataLabelModel>(this, label, model);
            }

            return null;
        }
    }
}
