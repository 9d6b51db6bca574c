namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Builder of the sankey radial coordinate system view
    /// </summary>
    internal class SankeyRadialViewBuilder :
        ICoordinateSystemViewBuilder
    {
        /// <summary>
        /// Builder instance.
        /// </summary>
        public static readonly SankeyRadialViewBuilder _defaultBuilder = new SankeyRadialViewBuilder();

        /// <summary>
        /// SankeyRadialViewBuilder
        /// </summary>
        public SankeyRadialViewBuilder()
        {
        }

        /// <summary>
        /// buildCoordinateSystemView
        /// </summary>
        /// <param name="host"></param>
        /// <param name="definition"></param>
        /// <returns></returns>
        public ICoordinateSystemView _buildCoordinateSystemView(IPlotAreaView host, ICoordinateSystemDefinition definition)
        {
            if (definition is ISankeyDefinition)
            {
                ISankeyDefinition mysD = definition as ISankeyDefinition;
                return new SankeyPlotView2<ISankeyDefinition>(host, mysD);
            }
            return null;
        }
    }
}
