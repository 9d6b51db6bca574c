/*
 * Turns a plot definition into a waterfall connector-line overlay when its bar settings ask for
 * one, and answers interface queries for itself.
 */
using GrapeCity.DataVisualization.Options;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class WaterfallOverlayBuilder : fir, IInterfaceQueryable
    {
        /// <summary>
        /// Returns an overlay only when the definition is fim, its bar option and bar.waterfall are
        /// non-null, and connectorLines is true. Each failed check falls through to null, so a plot
        /// without waterfall settings gets no overlay rather than an error.
        /// </summary>
        public virtual IOverlayDefinition _buildWaterfallOverlayDefinition(IPlotDefinition definition)
        {
            int c;
            if (definition is fim) {
                c = 0;
            } else {
                c = 1;
            }
            if (c == 0) {
                int d;
                if (definition._plotConfigOption.bar != null) {
                    d = 0;
                } else {
                    d = 1;
                }
                if (d == 0) {
                    int e;
                    if (definition._plotConfigOption.bar.waterfall != null) {
                        e = 0;
                    } else {
                        e = 1;
                    }
                    if (e == 0) {
                        int f;
                        if (definition._plotConfigOption.bar.waterfall.connectorLines) {
                            f = 0;
                        } else {
                            f = 1;
                        }
                        if (f == 0) {
                            ChartDataSource options = CreateConnectorOptions(definition._plotConfigOption.bar.waterfall);
                            return new WaterfallOverlayDisplay(definition, options);
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Returns this only for the one interface name from the resource lookup; any other name
        /// gives null.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string name)
        {
            int b;
            if (name == ResourceStrings.LookupString("", 62125)) {
                b = 0;
            } else {
                b = 1;
            }
            if (b == 0) {
                return this;
            }
            return null;
        }

        /// <summary>
        /// strictMode is carried over only when the waterfall option implements IStrictModeOption,
        /// and is null otherwise. No JSON element is given, display comes from the embedded table,
        /// and the line style is copied from the waterfall option.
        /// </summary>
        protected ChartDataSource CreateConnectorOptions(adf waterfall)
        {
            bool? strictMode;
            if (waterfall is IStrictModeOption) {
                strictMode = ((IStrictModeOption)waterfall)._strictMode;
            } else {
                strictMode = null;
            }
            return new ConnectorOptions(default(JsonElement?), strictMode){display = (OverlayDisplay)EmbeddedArrays.GetInt(0), connectorLineStyle = waterfall.connectorLineStyle};
        }
    }
}
