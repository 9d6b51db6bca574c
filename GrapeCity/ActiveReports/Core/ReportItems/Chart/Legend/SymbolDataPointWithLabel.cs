/*
 * Radial bar point view whose data labels use a symbol label view; when the point has no label
 * text, no label view is created and null is returned.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class SymbolDataPointWithLabel : RadialBarView
    {
        public SymbolDataPointWithLabel(ICartesianSeriesView seriesView, CartesianPointData dataPoint, int dataIndex) : base(seriesView, dataPoint, dataIndex)
        {
        }

        public override ILabelView _createDataLabelView(DataLabelModel dataLabelModel)
        {
            ITextContent dataLabel = _dataLabel();
            if (dataLabel != null)
            {
                return new SymbolDataLabelView<SymbolDataPointWithLabel, DataLabelModel>(this, dataLabel, dataLabelModel);
            }
            return null;
        }
    }
}
