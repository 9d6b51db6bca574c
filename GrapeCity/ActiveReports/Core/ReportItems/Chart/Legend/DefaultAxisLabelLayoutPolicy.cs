/*
 * Gives fallback axis-label layout behaviour that ignores its inputs. It always allows word wrap,
 * reports a layout count of 2, forces no overflow mode and no custom wrap separators, and takes
 * its auto angle from a fixed table entry. Its builder method returns the shared instance for any
 * axis. queryInterface returns this for either of two looked-up interface names and null for any
 * other name.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class DefaultAxisLabelLayoutPolicy : IAxisLabelLayoutPolicy, IInterfaceQueryable, IAxisLabelLayoutPolicyBuilder
  {
    public static readonly DefaultAxisLabelLayoutPolicy defaultAxisLabelLayoutPolicy = new DefaultAxisLabelLayoutPolicy();

    public bool _canWordWrap(string text, double width, IChartRenderer renderer)
    {
      return true;
    }

    public double _autoChangeAngle(double? angle)
    {
      return EmbeddedArrays.GetDouble(105);
    }

    public double _layoutCount()
    {
      return 2.0;
    }

    /// <summary>
    /// An empty nullable leaves the overflow mode up to the caller.
    /// </summary>
    public TextOverflow? _autoOverflow(double? angle)
    {
      return new TextOverflow?();
    }

    public List<string> _wordWrapSeparators()
    {
      return null;
    }

    public IAxisLabelLayoutPolicy _buildAxisLabelLayoutPolicy(IAxisView axis, List<IPlugin> plugins)
    {
      return this;
    }

    public IInterfaceQueryable queryInterface(string interfaceName)
    {
      if (interfaceName == ResourceStrings.LookupString("涠洤渆洺波洂浸浮波洎", 59456) || interfaceName == ResourceStrings.LookupString("揬攚擞攒敎攚攃揦散η映攕攖澱攚敍攎攉攚輖輛輖轏轘轙轕轝η攓", 57386))
        return this;
      return null;
    }
  }
}
