/*
 * Copies an IConnectingLineStyle, using the source's own clone when it implements ICloneable and
 * otherwise building a ConnectingLineStyle field by field.
 */
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ConnectingLineStyleCloner : ICloner<IConnectingLineStyle>
    {
        /// <summary>
        /// Shared stateless instance, so callers need not create their own cloner.
        /// </summary>
        public static readonly ConnectingLineStyleCloner _defaultCloneMarker = new ConnectingLineStyleCloner();

        public IConnectingLineStyle _cloneOf(IConnectingLineStyle source)
        {
            if (source is ICloneable<IConnectingLineStyle>)
                return ((ICloneable<IConnectingLineStyle>)source).clone();

            // Strict mode carries over only from IStrictModeOption sources and is null for other
            // sources.
            ConnectingLineStyle style = new ConnectingLineStyle(default(JsonElement?), (source is IStrictModeOption) ? ((IStrictModeOption)source)._strictMode : null);
            style._setOption(source.option());
            style.strokeOpacity = source.strokeOpacity;
            // The stroke color is copied through ChartItemCloner's color cloner, and a missing
            // stroke stays null.
            style.stroke = (source.stroke == null) ? null : ChartItemCloner._colorOptionCloneMarker._cloneOf(source.stroke);
            style.strokeWidth = source.strokeWidth;
            style.strokeDasharray = source.strokeDasharray;
            style.length = source.length;
            style.length2 = source.length2;
            return style;
        }
    }
}
