/*
 * Data label view for stacked bar plots. It clones placements with DataLabelOptionCloner2 and
 * builds a StackClusterLabelView only for a stacked BarPlotView. Any other plot view gets null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class StackBarDataLabelView : DataLabelViewBase<IDataLabelPlacement>
    {
        public StackBarDataLabelView(IPlotDefinition plotDefinition, IDataLabelPlacement placement) : base(plotDefinition , placement)
        {
        }

        protected override ICloner<IDataLabelPlacement> CreateCloner()
        {
            return new DataLabelOptionCloner2();
        }

        public override ILabelContainerView _buildLabelContainerView(IPlotView plotView)
        {
            if(plotView is CartesianPlotView3)
            {
                // The bar check sits inside the CartesianPlotView3 check, so both must hold before
                // the stack flag is read.
                if(plotView is BarPlotView)
                {
                    BarPlotView barPlotView = plotView as BarPlotView;
                    if(barPlotView._isStack())
                    {
                        return new StackClusterLabelView<CartesianPlotView3,IDataLabelPlacement,StackBarDataLabelView>(barPlotView,this);
                    }
                }
            }

            return null;
        }
    };
}
