/*
 * Supplies a text style builder for chart data labels, but only when the label view is a tree map
 * label. The plugin reports its own name, type and priority, and it answers interface queries for
 * two names by returning itself.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelTextStylePlugin : ILabelTextStylePolicyBuilder, IInterfaceQueryable, IPluginInfo
    {
        public DataLabelTextStylePlugin()
        {
            name = ResourceStrings.LookupString("\r\u0007\u0016\u0014\n\f", 61217);
            priority = 0;
            type = ResourceStrings.LookupString("\f\b\u0006", 58200);
        }

        /// <summary>
        /// A new TextStyleResolver is built on every call. Any label view that is not an
        /// ITreeMapLabel gets null, so callers must handle a null builder.
        /// </summary>
        public ITextStyleBuilder _buildDataLabelTextStylePolicy(ILabelView renderingModel)
        {
            if (renderingModel is ITreeMapLabel)
            {
                return new TextStyleResolver();
            }
            return null;
        }

        public IInterfaceQueryable queryInterface(string iface)
        {
            if (iface == ResourceStrings.LookupString("\f\u0016\u0013\u0014\t\u0012\u0019", 58781) || iface == ResourceStrings.LookupString("\u001f\u0013\u0012\r", 61424))
            {
                return this;
            }
            return null;
        }

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        public static readonly DataLabelTextStylePlugin defaultPlugin = new DataLabelTextStylePlugin();
    }
}
