/*
 * Creates the radial Sankey coordinate system definition when asked for its own type string and
 * declines with null for any other type. A shared default instance is exposed, and name, type and
 * priority are fixed in the constructor and read-only from outside.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    #region Imports

    using GrapeCity.DataVisualization.Options;

    #endregion Imports

    /// <summary>
    /// Plugin for the sankey radial coordinate system definition
    /// </summary>
    internal class SankeyRadialPlugin : ICoordinateSystemDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>
        /// Instance.
        /// </summary>
        public static readonly SankeyRadialPlugin _defaultPlugin = new SankeyRadialPlugin();

        /// <summary>
        /// Identity reported through the name, type and priority properties.
        /// </summary>
        private string _name;
        private string _type;
        private double _priority;

        /// <summary>
        /// sankeyRadialRSCoordinateSystemPlugin
        /// </summary>
        public SankeyRadialPlugin()
        {
            // This type literal matches the one _buildCoordinateSystemDefinition accepts.
            name = "kggsk";
            type = "MjEvXn0";
            priority = EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// buildCoordinateSystemDefinition
        /// </summary>
        /// <param name="definition"></param>
        /// <param name="type"></param>
        /// <param name="assignToAreaDirection"></param>
        /// <param name="assignToAreaVerticalDirection"></param>
        /// <returns></returns>
        public ICoordinateSystemDefinition _buildCoordinateSystemDefinition(ICoordinateLayoutDefinition definition, string type, HAlign? assignToAreaDirection, VAlign? assignToAreaVerticalDirection)
        {
            // Only the exact type string yields a definition; the layout definition and both
            // alignment arguments are handed to its constructor as received.
            return type == "MjEvXn0" ?
                new SankeyRadialCoordinateSystemDefinition(definition, type, assignToAreaDirection, assignToAreaVerticalDirection) :
                null;
        }

        /// <summary>
        /// name
        /// </summary>
        public string name
        {
            get { return _name; }
            private set { _name = value; }
        }

        /// <summary>
        /// type
        /// </summary>
        public string type
        {
            get { return _type; }
            private set { _type = value; }
        }

        /// <summary>
        /// priority
        /// </summary>
        public double priority
        {
            get { return _priority; }
            private set { _priority = value; }
        }

        /// <summary>
        /// queryInterface
        /// </summary>
        /// <param name="name"></param>
        /// <returns></returns>
        public IInterfaceQueryable queryInterface(string name)
        {
            // Returns this object for either of the two looked-up interface names and null for any
            // other.
            if (name == ResourceStrings.LookupString("", 60842) || name == ResourceStrings.LookupString("", 58458))
                return this;
            return null;
        }
    }
}
