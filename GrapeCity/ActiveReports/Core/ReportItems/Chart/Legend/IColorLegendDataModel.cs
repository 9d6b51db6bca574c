/*
 * Legend model for color encoding: it gives a color range scale, a value color provider, the color
 * for a point view, tick values, a gradient for a value and a format string.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal interface IColorLegendDataModel : ILegend, IInterfaceQueryable
    {
        // method
        IColorRangeScale _linearScale();
        IValueColorProvider _getColorProvider();
        IColor _getColorByPoint(IPointView2 point);
        List<double> _ticks();
        ILinearGradient _linearColor(double value);
        string _format();
    }
}
