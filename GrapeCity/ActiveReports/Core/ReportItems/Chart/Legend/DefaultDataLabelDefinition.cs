/*
 * Holds a callout data-label option for a plot definition and supplies the cloner for that option
 * and the container view that draws the labels.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// Default data label defination.
    /// </summary>
    internal class DefaultDataLabelDefinition : DataLabelViewBase<IDataLabelCallout> {
        public DefaultDataLabelDefinition(IPlotDefinition plotDefinition, IDataLabelCallout option) : base(plotDefinition, option) {
        }

        protected override ICloner<IDataLabelCallout> CreateCloner() {
            return new AnnotationOptionCloner();
        }

        /// <summary>
        /// Each call creates a new annotation builder for the given plot view, and the builder
        /// shares this definition.
        /// </summary>
        public override ILabelContainerView _buildLabelContainerView(IPlotView plotView) {
            return new DataLabelAnnotationBuilder<IPlotView, IDataLabelCallout, DefaultDataLabelDefinition>(plotView, this);
        }
    }
}
