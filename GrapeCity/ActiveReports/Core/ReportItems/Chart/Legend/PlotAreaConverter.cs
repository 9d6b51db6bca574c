using System.Linq;
using GrapeCity.ActiveReports.Rdl.Tools;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using Chart = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

    /// <summary> Provides methods to convert classic settings inherited from <see cref="PlotSettings"/> to DV chart settings.</summary>
    internal static class PlotAreaConverter
    {
        /// <summary> Convert classic plotarea to DV plotarea </summary>
        /// <param name="plotArea">ActiveReports' chart element whose properties are to be converted to DV chart properties</param> 
        /// <returns>DV plotarea</returns> 
        public static Chart.PlotArea Convert(PlotSettings plotArea)
        {
            // A null classic plot area yields an empty plot area, never null.
            var renderPlotArea = new Chart.PlotArea();
            if (plotArea != null)
            {
                renderPlotArea.Axes.AddRange(CollectionConverter.Convert(plotArea.Axes, ChartAxisConverter.Convert));
                // Percentage-scaled Y axes with no format get the "f" format. Axes that already
                // have a format keep it.
                var percentAxis = renderPlotArea.Axes.Where(p => p.Type == Chart.AxisType.Y && p.Scale == Chart.ValueScaleType.Percentage && p.Format.IsEmptyString);
                foreach (var axis in percentAxis)
                {
                    axis.Format = "f";
                }
                renderPlotArea.Style = plotArea.Style;
            }
            return renderPlotArea;
        }
    }
}
