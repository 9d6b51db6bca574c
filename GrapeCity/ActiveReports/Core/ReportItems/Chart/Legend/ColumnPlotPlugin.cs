/*
 * Plugin entry whose name, type and priority come from resource strings and an embedded value set
 * once in the constructor. It builds a BarPlotPlugin definition only when a plot config's type
 * equals one resource string, and answers queryInterface with itself for two ids and null for any
 * other.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using DataVisualization;
    using GrapeCity.DataVisualization;

    using ActiveReports;
    using ActiveReports.Rdl.ReportItems.Chart.I;
    internal class ColumnPlotPlugin : IPlotDefinitionBuilder, IInterfaceQueryable, IPluginInfo {
        #region property

        public string name {
            get; private set;
        }
        public string type {
            get; private set;
        }
        public double priority {
            get; private set;
        }

        #endregion
        #region constructors

        public ColumnPlotPlugin() {
            this.name = ResourceStrings.LookupString("", 59661);
            this.type = ResourceStrings.LookupString("", 57863);
            this.priority = EmbeddedArrays.GetDouble(0);
        }
        #endregion
        #region methods

        /// <summary>
        /// The data schema is found on father by properties.data; config is not read, and any other
        /// plot type returns null.
        /// </summary>
        public IPlotDefinition _buildPlotDefinition(ICoordinateLayoutDefinition father, PlotConfig3 properties, IPlotCoordinateSystems config) =>
            properties.type == ResourceStrings.LookupString("", 59282) ?
            new BarPlotPlugin<ICoordinateLayoutDefinition>(father, father._findDataSchema(properties.data), properties, null): null;


        #endregion

        /// <summary>
        /// Both ids are compared by string equality, so an id must match exactly.
        /// </summary>
        public IInterfaceQueryable queryInterface(string id) => id == ResourceStrings.LookupString("", 61442) || id == ResourceStrings.LookupString("", 61486) ? this: null;
    }
}
