/*
 * Supplies the plugin that hands out DashSymbolDefinition instances under the name "_dash", type
 * "extension" and priority 30. A single shared instance is kept in a static field.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class DashSymbolDefinitionBuilder : ISymbolDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        #region Fields

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        #endregion

        #region Constructors 

        public DashSymbolDefinitionBuilder()
        {
            this.name = "_dash";
            this.type = "extension";
            this.priority = 30;
        }

        #endregion

        #region Public Methods 

        public ISymbolDefinition buildSymbolDefinition()
        {
            return new DashSymbolDefinition();
        }

        /// <summary>
        /// Returns itself only for the two interface names this class serves,
        /// "_symbolDefinitionBuilder" and "_pluginInfo". Any other name, including null, gets null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string n)
        {
            return (n == "_symbolDefinitionBuilder" || n == "_pluginInfo") ? this : null;
        }

        #endregion

        #region Public Static Fields 

        public static readonly DashSymbolDefinitionBuilder _dashSymbolDefinitionBuilder = new DashSymbolDefinitionBuilder();

        #endregion
    }
}
