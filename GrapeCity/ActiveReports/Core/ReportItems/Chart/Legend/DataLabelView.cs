/*
 * Concrete data label view for DataLabelModel options: it supplies the cloner used to copy its
 * option and wraps itself, together with the plot view, in a label container view.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    

    internal class DataLabelView : DataLabelViewBase<DataLabelModel>
    {
        public DataLabelView(IPlotDefinition _plotDefinition, DataLabelModel option) : base(_plotDefinition, option)
        {
            
        }

        protected override ICloner<DataLabelModel> CreateCloner()
        {
            return new DataLabelTextOptionCloner();
        }

        public override ILabelContainerView _buildLabelContainerView(IPlotView container)
        {
            return new XDataLabelContainerView<IPlotView, DataLabelModel, DataLabelView>(container, this);
        }

       

       
    }
}
