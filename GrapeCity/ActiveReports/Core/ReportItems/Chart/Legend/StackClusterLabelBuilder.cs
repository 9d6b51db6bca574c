/*
 * Hands stacked-cluster data labels to a plot label container, but only when the label scope is
 * unset, "value" or "series". Any other scope returns null, so no container is built and no labels
 * are shown.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class StackClusterLabelBuilder : DataLabelViewBase<IDataLabelPlacement>
  {
    public StackClusterLabelBuilder(IPlotDefinition _dataSource, IDataLabelPlacement _option)
      : base(_dataSource, _option)
    {}

    protected override ICloner<IDataLabelPlacement> CreateCloner()
    {
      return new DataLabelOptionCloner2();
    }

    public override ILabelContainerView _buildLabelContainerView(IPlotView _plotView)
    {
      {
        var scope = option.scope;

        if (scope != null)
          if (scope != "value" && scope != "series")
          {
            return null;
          }
      }

      return new PlotLabelContainerView<IPlotView, IDataLabelPlacement, StackClusterLabelBuilder>(_plotView, this);
    }
  }
}
