/*
 * Plugin for the default legend symbol policy, named _defaultLegendSymbolPolicy, with type
 * LegendSymbolPolicy and priority 0, and offered as one shared instance. queryInterface accepts
 * either its type or its name. It builds a LegendSymbolPolicy from the arguments of a plugin
 * option.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.ChartSupport
{
    internal class LegendSymbolPolicyPlugin : cfm, ChartRenderState, ctg
    {
        private string __name;
        private string __type;
        private double __priority;
		
		public LegendSymbolPolicyPlugin()
		{
			this.name = "_defaultLegendSymbolPolicy";
			this.type = "LegendSymbolPolicy";
			this.priority = 0.0;
        }

        public ILegendSymbolPolicy _buildLegendSymbolPolicy(AxisPlugin option)
        {
            // Strict mode is read only from djf arguments; any other arguments, or none, leave it
            // null.
            System.Nullable<bool> strictMode = option?.arguments is djf ? ((djf)option.arguments)._strictMode : (System.Nullable<bool>)null;
            // Arguments that are already zn are used directly. Otherwise an aet is built from the
            // arguments' option(), or from null when the option or its arguments are missing.
            var symbolOption = option?.arguments as zn ?? new aet(option?.arguments?.option(), strictMode);
            return new LegendSymbolPolicy(symbolOption);
        }

        public string name
        {
            get { return __name; }
            // The setters are private, so name, type and priority are fixed by the constructor.
            private set { __name = value; }
        }

        public string type
        {
            get { return __type; }
            private set { __type = value; }
        }

        public double priority
        {
            get { return __priority; }
            private set { __priority = value; }
        }

        public ChartRenderState queryInterface(string pluginType)
        {
            return pluginType == "LegendSymbolPolicy" || pluginType == "_defaultLegendSymbolPolicy" ? this : null;
        }

        public static readonly LegendSymbolPolicyPlugin defaultPlugin = new LegendSymbolPolicyPlugin();
    }
}
