/*
 * Exposes a chart panel view as a control model: a query for "control" answers with this host, and
 * every other name falls through to the panel view's own lookup.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ControlHost : ChartPanelView, IControlModel, IChartLayoutOptions, IChartElement3, IChartElement2, IInterfaceQueryable
    {
        private IChartControl controlValue;

        public IChartControl control
        {
            get
            {
                return this.controlValue;
            }
            private set
            {
                this.controlValue = value;
            }
        }

        /// <summary>
        /// The definition and both header and footer view factories go straight to the panel view
        /// base.
        /// </summary>
        public ControlHost(IChartDefinition definition, ChartFooterViewFactory footerFactory, ChartHeaderViewFactory headerFactory)
          : base(definition, footerFactory, headerFactory)
        {
            this.control = null;
        }

        /// <summary>
        /// Only the exact name "control" is answered here.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "control")
                return this;
            return base.queryInterface(name);
        }
    }
}
