/*
 * Widens the label area of horizontal label axes when a matching plugin turns it on. It identifies
 * itself with a looked-up name and type. Its builder returns the shared instance only when the
 * plugin list holds an entry that matches both. _expand unions the rectangles of the visible
 * labels, then stretches the result horizontally by the widest label, half past each end of the
 * axis.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.DataVisualization.Interfaces;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ExcelAxisLabelExpandPolicy : IAxisLabelExpandPolicy, IInterfaceQueryable, IAxisLabelExpandPolicyBuilder, IPluginInfo
  {
    public static readonly ExcelAxisLabelExpandPolicy excelAxisLabelExpandPolicy = new ExcelAxisLabelExpandPolicy();

    public string name
    {
      get
      {
        return ResourceStrings.LookupString("∼∧≲抠攣攐敌撮", 57831);
      }
    }

    public string type
    {
      get
      {
        return ResourceStrings.LookupString("æ∂å∆捂揝擬指", 59100);
      }
    }

    public double priority
    {
      get
      {
        return 0.0;
      }
    }

    /// <summary>
    /// Vertical axes are not expanded; null tells the caller to keep the normal layout.
    /// </summary>
    public IRectangle _expand(ILabelAxisView axis)
    {
      if (axis._getDefinition()._orientation == AxisOrientation.Vertical)
        return null;
      // Unions the visible label rectangles for the vertical extent and tracks the widest label at
      // the same time; hidden labels affect neither value.
      IRectangle labelsRectangle = null;
      double maxLabelWidth = 0.0;
      using (List<IAxisLabelView>.Enumerator enumerator = axis._labelViews().GetEnumerator())
      {
        while (enumerator.MoveNext())
        {
          IAxisLabelView current = enumerator.Current;
          if (current._isVisible())
          {
            IRectangle labelViewRectangle = axis._getLabelViewRectangle(current);
            IRectangle union;
            if (labelsRectangle != null)
            {
              IRectangle[] rectangles = new IRectangle[2];
              rectangles[0] = labelsRectangle;
              rectangles[1] = labelViewRectangle;
              union = RectangleHelper._unionOfRectangles(rectangles);
            }
            else
              union = labelViewRectangle.clone();
            labelsRectangle = union;
            maxLabelWidth = MathHelper.Max(maxLabelWidth, labelViewRectangle.width);
          }
        }
      }
      IRectangle axisRectangle = axis._rectangle();
      // With no visible labels, a clone of the axis rectangle is the base and maxLabelWidth stays
      // 0, so the result matches the axis horizontally. Example: axis left 100, width 400 and
      // widest label 60 give left 70 and width 460, which is 30 past each end.
      IRectangle expanded = labelsRectangle != null ? labelsRectangle : axisRectangle.clone();
      expanded.left = axisRectangle.left - maxLabelWidth / 2.0;
      expanded.width = axisRectangle.width + maxLabelWidth;
      return expanded;
    }

    public IAxisLabelExpandPolicy _buildAxisLabelExpandPolicy(IAxisView axis, List<IPlugin> plugins)
    {
      // The list checks run before Find, so a null or empty plugin list, or an axis that is not a
      // label axis, yields null.
      if (plugins != null && plugins.Count > 0 && axis is ILabelAxisView && plugins.Find(IsMatchingPlugin) != null)
        return this;
      return null;
    }

    public IInterfaceQueryable queryInterface(string interfaceName)
    {
      if (interfaceName == ResourceStrings.LookupString("攝欗攣攐攚攔敎攚攖正攚攖戀攇攔攊攔攚敱擭攗攉攚攒攔攊攘攊成答敱攛攗攟", 59291) || interfaceName == ResourceStrings.LookupString("攝欗攣攐攚攔敎攚攖当攚攖戀攛攔攋敍攓攋攚敱擭攗攉攚攒攔攊攘攊成答敱攛攗攟", 58880) || interfaceName == ResourceStrings.LookupString("攝欗攣攐攚攔敎攚攖圃敱攛攗攟", 57713))
        return this;
      return null;
    }

    /// <summary>
    /// Both type and name must equal this policy's own values; an entry with a matching type but a
    /// different name is rejected.
    /// </summary>
    private bool IsMatchingPlugin(IPlugin plugin)
    {
      if (plugin.type == type)
        return plugin.name == name;
      return false;
    }
  }
}
