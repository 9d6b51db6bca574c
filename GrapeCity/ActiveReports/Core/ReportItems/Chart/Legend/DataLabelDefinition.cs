/*
 * Ties a plot definition to an IDataLabelBar option. It clones options with DataLabelOptionCloner3
 * and builds a DataLabelContainerView over a plot view, passing itself as the label definition.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataLabelDefinition : DataLabelViewBase<IDataLabelBar>
	{
		public DataLabelDefinition(IPlotDefinition _chart, IDataLabelBar _option) : base(_chart, _option)
		{
		}

		protected override ICloner<IDataLabelBar> CreateCloner()
		{
			return new DataLabelOptionCloner3();
		}

		public override ILabelContainerView _buildLabelContainerView(IPlotView container)
		{
			return new DataLabelContainerView<IPlotView, IDataLabelBar, DataLabelDefinition>(container, this);
		}
	}
}
