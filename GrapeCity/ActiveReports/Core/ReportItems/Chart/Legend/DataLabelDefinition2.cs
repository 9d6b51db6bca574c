/*
 * Defines data labels driven by an annotation option. It supplies DataLabelOptionCloner4 for
 * copying that option, and for a plot view it returns a DataLabelContentBuilder that takes this
 * instance as its definition.
 */
using GrapeCity.ActiveReports.Rendering.Core;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelDefinition2 : DataLabelViewBase<AnnotationOption>
    {
        public DataLabelDefinition2(IPlotDefinition plot, AnnotationOption option) : base(plot, option)
        {
        }

        protected override ICloner<AnnotationOption> CreateCloner()
        {
            return new DataLabelOptionCloner4();
        }

        public override ILabelContainerView _buildLabelContainerView(IPlotView plotView)
        {
            return new DataLabelContentBuilder<IPlotView, AnnotationOption, DataLabelDefinition2>(plotView, this);
        }
    }
}
