/*
 * Reports whether an axis uses a logarithmic scale and, if so, its log base, which is 10 when none
 * is set; an unset scale counts as not logarithmic.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
            using axis = IAxisView;
    internal class LogAxisHelper {
public       static bool _isLogAxis(axis axisView)      { return (axisView._getDefinition()._option.scale != null ? axisView._getDefinition()._option.scale.type == AxisScaleType.log : false); }
public       static double? _getLogBase(axis axisView)  { return (_isLogAxis(axisView) ? (double?)(axisView._getDefinition()._option.logBase ?? 10) : null); }
    }
}
