/*
 * Lays out axis labels when the plugin list has an entry whose type and name equal its own
 * looked-up values. Word-wrap checks go to the renderer's word-wrap policy when it has one, using
 * this policy's single separator. The overflow mode depends on whether a non-zero label angle is
 * set. Angle and layout-count values come from fixed table entries.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Interfaces;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ExcelAxisLabelLayoutPolicy : IAxisLabelLayoutPolicy, IInterfaceQueryable, IAxisLabelLayoutPolicyBuilder, IPluginInfo
  {
    public static readonly ExcelAxisLabelLayoutPolicy excelAxisLabelLayoutPolicy = new ExcelAxisLabelLayoutPolicy();

    public string name
    {
      get
      {
        return ResourceStrings.LookupString("伓佘估佐佚依倣佂何佘佚倣伫偆倰佘佚倣仩偺傆傌傃傄傓倣佝侰侳侵侶侻侸侴侺倣暶億傆傌傃傄傓倣凎凂凋僽倣僪僽儐儐", 60988);
      }
    }

    public string type
    {
      get
      {
        return ResourceStrings.LookupString("伌少估倢伏作佖佗伧價俥倢倦侉侰借价倢倦傀傌傄傅傀傓価僽俥倢倦傀傌傄傅傀傓价僽俥倢倦傀傌傄傅傀傓价", 60860);
      }
    }

    public double priority
    {
      get
      {
        return 0.0;
      }
    }

    public IAxisLabelLayoutPolicy _buildAxisLabelLayoutPolicy(IAxisView axis, List<IPlugin> plugins)
    {
      if (plugins != null && plugins.Count > 0 && plugins.Find(IsMatchingPlugin) != null)
        return this;
      return null;
    }

    public bool _canWordWrap(string text, double width, IChartRenderer renderer)
    {
      // Without a renderer that provides a non-null word-wrap policy, wrapping counts as possible.
      // Otherwise the answer is the canWrap flag of the strings wrapped to the given width.
      if (renderer != null && renderer is IWordWrapPolicyProvider && (renderer as IWordWrapPolicyProvider).wordWrapPolicy != null)
        return (renderer as IWordWrapPolicyProvider).wordWrapPolicy.buildWrappedStrings(renderer.renderEngine, text, width, this._wordWrapSeparators()).canWrap;
      return true;
    }

    public double _autoChangeAngle(double? angle)
    {
      // Any supplied angle, even 0, selects a different table entry than no angle at all.
      if (angle.HasValue)
      {
        return EmbeddedArrays.GetDouble(88);
      }
      return EmbeddedArrays.GetDouble(105);
    }

    public double _layoutCount()
    {
      return EmbeddedArrays.GetDouble(26);
    }

    /// <summary>
    /// Examples: angle 45 gives Ellipsis, while angle 0 or no angle gives Visible, so only labels
    /// with a non-zero angle get Ellipsis.
    /// </summary>
    public TextOverflow? _autoOverflow(double? angle)
    {
      if (angle.HasValue)
      {
        double? nullable = angle;
        double num = 0.0;
        if (!(nullable.GetValueOrDefault() == num & nullable.HasValue))
          return new TextOverflow?(TextOverflow.Ellipsis);
      }
      return new TextOverflow?(TextOverflow.Visible);
    }

    /// <summary>
    /// A new list is built on each call, so a caller may change it without affecting later calls.
    /// </summary>
    public List<string> _wordWrapSeparators()
    {
      return new List<string>()
      {
        ResourceStrings.LookupString("伄伕が佚依佫伕佊ь伖価侔佚ф侃侔侏侎侔侅侔侏侔佒伖佗侒", 61745)
      };
    }

    public IInterfaceQueryable queryInterface(string interfaceName)
    {
      if (interfaceName == ResourceStrings.LookupString("侩侻係侷侵倦俥侴侲侷倦侱倰侵倰侷侶倦伣伖伜", 57413) || interfaceName == ResourceStrings.LookupString("侩侻係侷侵倦俥侴侲侷倦侱倰侵倰侷侶倦伣伖伜傗", 57779) || interfaceName == ResourceStrings.LookupString("侩侻係侷侵倦俥侴侲侷倦侱倰侵倰侷侶倦伣伖伜傀", 58121))
        return this;
      return null;
    }

    private bool IsMatchingPlugin(IPlugin plugin)
    {
      if (plugin.type == type)
        return plugin.name == name;
      return false;
    }
  }
}
