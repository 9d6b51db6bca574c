/*
 * Point style applier for symbol points that converts a general point view to type T, accepting it
 * only when it implements both IPointView and ISeriesStyleProvider and otherwise throwing a chart
 * error.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolShapeProvider<T> : PointStyleApplier<T> where T : IPointView, ISeriesStyleProvider
    {
        public SymbolShapeProvider(bool value = false) : base(value)
        {
        }

        protected override T ToPoint(IPointView2 view)
        {
            if (view is IPointView && view is ISeriesStyleProvider)
            {
                return (T)(object)view;
            }
            throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(6), Array.Empty<object>());
        }
    }
}
