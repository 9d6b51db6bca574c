/*
 * Supplies the "TextCategories" coordinate-system definition as a plugin: the chart type picks the
 * definition, and interface queries let a host find the builder. Name, type and priority are fixed
 * in the constructor and have private setters, so they do not change after it runs.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CoordinateSystemPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        public CoordinateSystemPlugin()
        {
            name = "TextCategories";
            type = "TextCategories";
            priority = 100.0;
        }

        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition layout, string chartType, HAlign? horizontalAlignment, VAlign? verticalAlignment)
        {
            // The match is exact and case-sensitive, so only "Bar" gets a definition; any other
            // chart type, including null, returns null.
            if (chartType == "Bar")
            {
                return new TextCategoriesDefinition(layout, horizontalAlignment, verticalAlignment);
            }
            return null;
        }

        public string name { get; private set; }
        public string type { get; private set; }

        public double priority { get; private set; }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Any other interface name gets null.
            if (interfaceName == "CoordinateSystemDefinitionBuilder" || interfaceName == "ScriptService")
            {
                return this;
            }
            return null;
        }

        /// <summary>
        /// One shared instance, created once when the class is first used.
        /// </summary>
        public static readonly CoordinateSystemPlugin _defaultPlugin = new CoordinateSystemPlugin();
    }
}
