/*
 * Plugs a reference line label layouter into a reference line overlay host. inject acts only when
 * the overlay list holds a plugin whose type and name both equal this plugin's own. The host must
 * also be a CartesianReferenceLineOverlayView, which the new layouter is built around.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LabelLayouterPlugin : IInjectable, IInterfaceQueryable, IPluginInfo
    {
        public LabelLayouterPlugin()
        {
            name = ResourceStrings.LookupString("%&&(\u0018\".\"%8\u0014,8!", 62063);
            // Priority is read from an embedded numeric table rather than set to a literal.
            priority = EmbeddedArrays.GetDouble(29);
            type = ResourceStrings.LookupString("++0>\fx\u0003gw\u000ee~", 57879);
        }

        public void inject(CartesianReferenceLineOverlayHost stubView, System.Collections.Generic.List<IPlugin> overlays)
        {
            // A null or empty overlay list skips injection without error. The Count > 0 test runs
            // before the filter, so an empty list is never filtered.
            if (overlays != null && overlays.Count > 0
                && ArrayExtensions.filter(overlays, (item) => item.type == type && item.name == name).Count > 0
                && stubView is CartesianReferenceLineOverlayView)
            {
                stubView._injectLabelLayouter(new ReferenceLineLabelLayouter(stubView as CartesianReferenceLineOverlayView));
            }
        }

        public IInterfaceQueryable queryInterface(string iface)
        {
            if (iface == ResourceStrings.LookupString("8 \u00118", 58223)
                || iface == ResourceStrings.LookupString(",*\u000e(", 58921)
            )
            {
                return this;
            }

            return null;
        }

        public string name { get; private set; }
        public string type { get; private set; }
        public double priority { get; private set; }

        public static readonly LabelLayouterPlugin defaultPlugin = new LabelLayouterPlugin();
    }
}
