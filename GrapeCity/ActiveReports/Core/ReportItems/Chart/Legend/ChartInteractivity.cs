/*
 * Builds the clickable and tooltip regions for a rendered chart, along with the chart's action
 * table. Fill walks each plot area and matches every drawn point model back to a report data
 * point. It turns the point's shape into a path, offset by the layout origin and scaled by 15, and
 * records an area with its action or tooltip. It then does the same for the entries of itemized
 * color, shape and size legends. Two pieces of state are shared by all these steps: the growing
 * interactive-area list and the chart's Actions dictionary, keyed by the same area names. The
 * chart's Actions dictionary is cleared first on each call.
 */
using GrapeCity.ActiveReports.Core.Drawing;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.RenderComponent;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Util;
using GrapeCity.ActiveReports.Core.Rendering;
using GrapeCity.ActiveReports.Drawing;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Text;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Options;
using GrapeCity.Enterprise.Data.Expressions;
using System;
using System.Collections.Generic;
using System.Dynamic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Numerics;
using System.Text.RegularExpressions;
using GrapeCity.DataVisualization.Charting;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;
using LegendType = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.LegendType;
using DvLegendType = GrapeCity.DataVisualization.Options.LegendType;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Static helper with no instance state; every result flows through the list and the Actions
  /// dictionary passed in.
  /// </summary>
  internal class ChartInteractivity
  {
    /// <summary>
    /// Scale factor from model coordinates to layout units; every coordinate conversion below
    /// multiplies by the same 15.
    /// </summary>
    internal const float TwipsPerPx = 15f;

    /// <summary>
    /// Returns an empty list when the component is not a ChartReportItem or no series carries an
    /// action or tooltip. Otherwise it returns one area per interactive point and legend entry, in
    /// plot-area order with legends after that area's points.
    /// </summary>
    public static IEnumerable<InteractiveArea> Fill(
      RenderComponent.IChart renderComponent,
      IChartLayoutOptions chartModel,
      RectangleF layout,
      bool isSupportSelectAction,
      bool isSupportEmbedDynamic)
    {
      List<InteractiveArea> interactiveAreaList = new List<InteractiveArea>();
      ChartReportItem chart = renderComponent as ChartReportItem;
      if (chart == null)
        return (IEnumerable<InteractiveArea>) interactiveAreaList;
      // Entries are re-added by FillAction and FillLegend under fresh area names, so clearing
      // first stops names from an earlier fill from surviving.
      renderComponent.Actions?.Clear();
      // The shortcut is taken only when every series of every plot has an empty action and tooltip
      // and the plot's color, shape and size series actions are empty too. A chart with no plots,
      // or a plot with no data series, counts as empty because All is true on an empty sequence.
      if (chart.Plots.All<RenderComponent.IPlot>((Func<RenderComponent.IPlot, bool>) (a => a.Definition.DataSeries.All<DataSeries>((Func<DataSeries, bool>) (b => ChartInteractivity.IsActionEmpty(b.Action) && b.ToolTip.Value.IsEmptyString && ChartInteractivity.IsActionEmpty(a.Definition.ColorSeries.Action) && ChartInteractivity.IsActionEmpty(a.Definition.ShapeSeries.Action) && ChartInteractivity.IsActionEmpty(a.Definition.SizeSeries.Action))))))
        return (IEnumerable<InteractiveArea>) interactiveAreaList;
      // The service may stay null; GetCultureInfo then falls back to the current culture when
      // legend titles are parsed.
      ITextLayoutService extService = (ITextLayoutService) chart.GetService(typeof (ITextLayoutService));
      if (extService != null)
        extService = extService.GetTextLayoutService((IReportItem) chart);
      for (int index1 = 0; index1 < chartModel.plotAreas.Count; ++index1)
      {
        IPlotAreaModel plotArea = chartModel.plotAreas[index1];
        // Collects only plot models that were matched to a report plot; FillLegend uses it to
        // ignore legend entries whose plot had no match.
        Dictionary<IPlotModel, RenderComponent.IPlot> dictionary = new Dictionary<IPlotModel, RenderComponent.IPlot>();
        // Only the first pane of the area is read, so an area needs at least one pane. The loop
        // runs from the last plot to the first, but area names still use the plot's own index.
        for (int index2 = plotArea.plotsPanes[0].plots.Count - 1; index2 >= 0; --index2)
        {
          IPlotModel plotModel = plotArea.plotsPanes[0].plots[index2];
          // Pairing is by name; a plot model whose name matches no report plot is skipped, along
          // with its points and legend entries.
          RenderComponent.IPlot plot = chart.Plots.FirstOrDefault<RenderComponent.IPlot>((Func<RenderComponent.IPlot, bool>) (a => a.Name == plotModel.option.name));
          if (plot != null)
          {
            dictionary.Add(plotModel, plot);
            int count = plotModel.points.Count;
            // One candidate list is shared across all points of this plot. GetDataPoint removes
            // each match, so two model points with identical values are paired with two different
            // report points instead of the same one.
            List<(int, int)> _points = ChartInteractivity.AllPoints(plot);
            for (int pointIndex = 0; pointIndex < count; ++pointIndex)
            {
              IPointModel point = plotModel.points[pointIndex];
              PlotDataPoint dataPoint = ChartInteractivity.GetDataPoint(plot, point, (IExpressionEvaluatorService) chart.GetService(typeof (IExpressionEvaluatorService)), _points);
              // A point is made interactive only if it has an action or a non-null tooltip value;
              // points that found no report match are skipped.
              if (dataPoint != null && (dataPoint.Action != null || dataPoint.ToolTip?.Value != null))
              {
                // For plot area 0, plot index 2 and point 5, the area name is "id_0_2_5" and the
                // tooltip group below is "2-5-0".
                string str =
                        $"id_{(object)index1}_{(object)index2}_{(object)pointIndex}";
                string t = $"{(object) index2}-{(object) pointIndex}-0";
                ChartInteractivity.FillAction(chart, layout, interactiveAreaList, dataPoint.Action, point, str, t, isSupportSelectAction, isSupportEmbedDynamic);
              }
            }
          }
        }
        ChartInteractivity.FillLegend(chart, (IDictionary<IPlotModel, RenderComponent.IPlot>) dictionary, plotArea, layout, interactiveAreaList, index1, isSupportSelectAction, isSupportEmbedDynamic, extService);
      }
      return (IEnumerable<InteractiveArea>) interactiveAreaList;
    }

    /// <summary>
    /// Searches the remaining (series, category) candidates for the report data point whose values
    /// agree with the model point. Series captions, grouping values and data values are compared in
    /// turn, and the first candidate that passes every check is taken and removed.
    /// </summary>
    private static PlotDataPoint GetDataPoint(
      RenderComponent.IPlot plot,
      IPointModel point,
      IExpressionEvaluatorService eval,
      List<(int, int)> _points)
    {
      // The model point must carry a field-value dictionary as its first item; otherwise, or when
      // it is not a DataBinding, no match is attempted and null is returned.
      if (!(point.items.FirstOrDefault<object>() is Dictionary<string, object>))
        return (PlotDataPoint) null;
      Dictionary<string, object> dictionary = point.items.FirstOrDefault<object>() as Dictionary<string, object>;
      DataBinding point1 = point as DataBinding;
      if (point1 != null)
      {
        // The four keys of the comparison: valueDefinition names the value field, obj1 is the
        // category (dimension), obj2 the series group (detail), and obj3 the looked-up value,
        // which is null when the field is missing.
        string valueDefinition = point1.valueDefinition;
        object obj1 = point1.dimension?.Value;
        object obj2 = point1.detail?.Value;
        object obj3;
        dictionary.TryGetValue(valueDefinition, out obj3);
        // A grid with a single category and no category grouping has no category value to match,
        // so the dimension is dropped.
        if (plot.DataPointCollection is PlotDataPointGrid pointCollection && pointCollection.CategoryCount == 1 && pointCollection.FirstOrDefault<RenderComponent.IPlotDataPoint>()?.CategoryGroupInfo == null)
          obj1 = (object) null;
        // Removing from _points inside this loop is only done right before returning, so the
        // enumeration is never resumed after the list changes.
        foreach ((int Item1, int Item2) valueTuple in _points)
        {
          RenderComponent.IPlotDataPoint plotDataPoint = plot.DataPointCollection[valueTuple.Item1, valueTuple.Item2];
          if (plotDataPoint != null)
          {
            bool flag1 = true;
            // With several data series, a candidate must first belong to the right series, found
            // by comparing its caption with valueDefinition. High-low-open-close and
            // high-low-close plots skip this check, since their values form one series.
            if (plot.Definition.DataSeries.Count > 1)
            {
              if (!plot.Definition.Type.Equals((object) PlotType.HighLowOpenClose) && !plot.Definition.Type.Equals((object) PlotType.HighLowClose))
              {
                // Captions of the series' values are joined with "-", so values captioned Low and
                // High give "Low-High". XY plots with more than one value use the second value's
                // caption. Data-transform plots concatenate the first value caption of every
                // series with no separator.
                string str = string.Join("-", plotDataPoint.DataSeriesDefinition.Values.Select<DataValue, string>((Func<DataValue, string>) (a => DvOptionBuilder.GetDataValueCaption(a, eval, true, false))));
                if (plot.Definition.IsXYSupported && plotDataPoint.DataValues.Count<object>() > 1)
                  str = DvOptionBuilder.GetDataValueCaption(plotDataPoint.DataSeriesDefinition.Values[1], eval, true, false);
                else if (plot.Definition.ApplyDataTransform)
                  str = string.Join("", plot.Definition.DataSeries.Select<DataSeries, string>((Func<DataSeries, string>) (a => DvOptionBuilder.GetDataValueCaption(a.Values.FirstOrDefault<DataValue>(), eval, true, false))));
                flag1 = str == valueDefinition;
              }
              if (!flag1)
                continue;
            }
            // XY plots match on series group first, then on x (DataValues[0]) against the
            // dimension and y (DataValues[1]) against the value.
            if (plot.Definition.IsXYType())
            {
              if (plotDataPoint.SeriesGroupInfo != null)
                flag1 = ChartInteractivity.DataValue_Equal(plotDataPoint.SeriesGroupInfo.InternalGroupingValues, obj2);
              if (flag1 && plotDataPoint.DataValues != null && plotDataPoint.DataValues.Length > 1)
                flag1 = ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[0], obj1) && ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[1], obj3);
            }
            else
            {
              // A ScriptDate detail is converted to a local DateTime and compared with the single
              // grouping value. Other details are compared with the full grouping values.
              if (flag1 && plotDataPoint.SeriesGroupInfo != null)
              {
                flag1 = obj2 is ScriptDate source1 ? ChartInteractivity.DataValue_Equal(plotDataPoint.SeriesGroupInfo.InternalGroupingValue, (object) source1.getLocalDateTime()) : ChartInteractivity.DataValue_Equal(plotDataPoint.SeriesGroupInfo.InternalGroupingValues, obj2);
              }
              if (flag1 && plotDataPoint.CategoryGroupInfo != null)
              {
                flag1 = obj1 is ScriptDate source2 ? ChartInteractivity.DataValue_Equal(plotDataPoint.CategoryGroupInfo.InternalGroupingValue, (object) source2.getLocalDateTime()) : ChartInteractivity.DataValue_Equal(plotDataPoint.CategoryGroupInfo.InternalGroupingValue, obj1);
              }
              // Financial plots compare DataValues[0] with high and [1] with low. High-low-close
              // then checks [2] against close, while the other kinds check [2] against open and
              // [3] against close, each only when the series defines that many values.
              if (flag1 && (object) point1 is CandleData point2 && (plot.Definition.Type == PlotType.Candlestick || plot.Definition.Type == PlotType.HighLowOpenClose || plot.Definition.Type == PlotType.HighLowClose))
              {
                flag1 = ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[0], (object) point2.high);
                flag1 = flag1 && ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[1], (object) point2.low);
                if (plot.Definition.Type == PlotType.HighLowClose && plotDataPoint.DataSeriesDefinition.Values.Count > 2 && flag1)
                  flag1 = flag1 && ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[2], (object) point2.close);
                else
                {
                  if (plotDataPoint.DataSeriesDefinition.Values.Count > 2 && flag1)
                    flag1 = flag1 && ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[2], (object) point2.open);
                  if (plotDataPoint.DataSeriesDefinition.Values.Count > 3 && flag1)
                    flag1 = flag1 && ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[3], (object) point2.close);
                }
              }
              else if (flag1 && point1.data is IRangePoint data && (plot.Definition.Type == PlotType.RangeBar || plot.Definition.Type == PlotType.Gantt || plot.Definition.Type == PlotType.RangeColumn))
              {
                // Range bars, Gantt and range columns store the upper bound in DataValues[0] and
                // the lower bound in DataValues[1].
                flag1 = ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[1], data.lower?.Value);
                flag1 = flag1 && ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[0], data.upper?.Value);
              }
              else if (flag1 && plot.Definition.Type == PlotType.RangeArea)
              {
                object firstValue;
                // For a valueDefinition like "Low-High", the field before the first '-' is
                // compared with DataValues[0] and the field after the last '-' with DataValues[1].
                // Without a '-', both lookups use the same field.
                dictionary.TryGetValue(((IEnumerable<string>) valueDefinition.Split('-')).First<string>(), out firstValue);
                object lastValue;
                dictionary.TryGetValue(((IEnumerable<string>) valueDefinition.Split('-')).Last<string>(), out lastValue);
                flag1 = ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[1], lastValue);
                flag1 = flag1 && ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[0], firstValue);
              }
              else if (flag1 && plot.Definition.IsXYSupported && plotDataPoint.DataValues.Count<object>() > 1)
                flag1 = ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues[1], obj3);
              else if (flag1 && plotDataPoint.DataValues != null)
                flag1 = ChartInteractivity.DataValue_Equal(plotDataPoint.DataValues.First<object>(), obj3);
            }
            // The first passing candidate wins, so the search order set by AllPoints decides ties.
            if (flag1)
            {
              _points.Remove(valueTuple);
              return plotDataPoint as PlotDataPoint;
            }
          }
        }
      }
      return (PlotDataPoint) null;
    }

    /// <summary>
    /// Lists every cell of the plot series by series, so 2 series and 3 categories give (0,0),
    /// (0,1), (0,2), (1,0), (1,1), (1,2).
    /// </summary>
    private static List<(int, int)> AllPoints(RenderComponent.IPlot plot)
    {
      List<(int, int)> valueTupleList = new List<(int, int)>(plot.SeriesCount * plot.CategoriesCount);
      for (int index = 0; index < plot.SeriesCount; ++index)
      {
        for (int categoryIndex = 0; categoryIndex < plot.CategoriesCount; ++categoryIndex)
          valueTupleList.Add((index, categoryIndex));
      }
      return valueTupleList;
    }

    /// <summary>
    /// Adds an area for one point. When regions are supported but the shape gives an empty or null
    /// region, no area is made and the action is only recorded in the chart's Actions table.
    /// </summary>
    private static void FillAction(
      ChartReportItem chart,
      RectangleF layout,
      IList<InteractiveArea> interactiveAreaList,
      IAction action,
      IPointModel point,
      string areaName,
      string areaGroup,
      bool isSupportSelectAction,
      bool isSupportEmbedDynamic)
    {
      RegionEx region = (RegionEx) null;
      // A region is built only when selection is supported; otherwise areas are added with a null
      // region.
      if (isSupportSelectAction)
        region = RegionEx.CreateRegion(ChartInteractivity.GetPathEx(point, layout));
      if (region != null && !region.GetBounds().IsEmpty || !isSupportSelectAction)
      {
        // A point with a tooltip template always gets an area, even when its action is null or a
        // drillthrough, carrying the plain text pulled from the tooltip HTML.
        if (!string.IsNullOrWhiteSpace(point.tooltip.template))
        {
          string html = ((IHtmlProvider) point.queryInterface("ITooltipInfo")).Html();
          interactiveAreaList.Add(new InteractiveArea(areaName, region, action, new Tooltip(areaGroup, string.Empty, ChartInteractivity.Text_GetPlain(html))));
        }
        else
        {
          // Without a tooltip there is nothing to add for a null action, or for a drillthrough
          // when dynamic embedding is not supported.
          if (action == null || action.ActionType == ActionType.Drillthrough && !isSupportEmbedDynamic)
            return;
          if (chart.Actions != null)
            chart.Actions[areaName] = action;
          interactiveAreaList.Add(new InteractiveArea(areaName, region, action, (Tooltip) null));
        }
      }
      else
      {
        if (chart.Actions == null)
          return;
        chart.Actions[areaName] = action;
      }
    }

    /// <summary>
    /// Walks the area's legends. Only those TryGetLegendType recognises get a name, numbered in
    /// order, so legend 1 of area 0 becomes "0_1".
    /// </summary>
    private static void FillLegend(
      ChartReportItem chart,
      IDictionary<IPlotModel, RenderComponent.IPlot> dic,
      IPlotAreaModel plotArea,
      RectangleF layout,
      IList<InteractiveArea> interactiveAreaList,
      int areaIndex,
      bool isSupportSelectAction,
      bool isSupportEmbedDynamic,
      ITextLayoutService extService)
    {
      int num = 0;
      foreach (ILegendMarker pane in plotArea.legends)
      {
        LegendType? legendOptionsType;
        if (ChartInteractivity.TryGetLegendType(pane, out legendOptionsType))
        {
          string areaName = $"{(object) areaIndex}_{(object) (num++)}";
          ChartInteractivity.FillLegend(chart, dic, pane, areaName, legendOptionsType.Value, layout, interactiveAreaList, isSupportSelectAction, isSupportEmbedDynamic, extService);
        }
      }
    }

    /// <summary>
    /// Adds an area for each legend entry whose related plot was matched and whose value resolves
    /// to an action through GetAction.
    /// </summary>
    private static void FillLegend(
      ChartReportItem chart,
      IDictionary<IPlotModel, RenderComponent.IPlot> dic,
      ILegendMarker legendModel,
      string area,
      LegendType legendType,
      RectangleF layout,
      IList<InteractiveArea> actions,
      bool isSupportSelectAction,
      bool isSupportEmbedDynamic,
      ITextLayoutService extService)
    {
      if (legendModel == null)
        return;
      int num1 = 0;
      ILegendModel queryInterface = (ILegendModel) legendModel.queryInterface("IItemizedLegendModel");
      // Distinct plot models referenced by the legend's items. For each matched one, every item of
      // the legend is visited again, not only the items tied to that plot.
      foreach (IPlotModel plotModel in queryInterface.items.Select<ILegendItemModel, IPlotModel>((Func<ILegendItemModel, IPlotModel>) ChartInteractivity.GetRelatedPlotModel).Where<IPlotModel>((Func<IPlotModel, bool>) (a => a != null)).Distinct<IPlotModel>())
      {
        if (plotModel != null && dic.ContainsKey(plotModel))
        {
          int num2 = 0;
          foreach (ILegendItemModel legend in queryInterface.items)
          {
            string areaName = string.Empty;
            IAction action = ChartInteractivity.GetAction(dic[plotModel], legend, num2, queryInterface.items.Count, legendType, extService);
            // Size legend entries are named by position, so item 2 of legend "0_1" is
            // "legend_id_0_1_2", whether or not it has an action.
            if (legendType == LegendType.Size)
              areaName = $"legend_id_{area}_{(object) num2}";
            ++num2;
            // Color and shape entries are numbered by num1. It advances for each entry that gets
            // an action and also for each hidden stub entry, so stubs use up a number. It is not
            // reset between plot models.
            if (legend.title == "StubLegendValueHidden")
              ++num1;
            if (action != null && (action.ActionType != ActionType.Drillthrough || isSupportEmbedDynamic))
            {
              if (legendType != LegendType.Size)
                areaName = $"legend_id_{area}_{(object) num1++}";
              if (chart.Actions != null)
                chart.Actions[areaName] = action;
              RegionEx region = (RegionEx) null;
              if (isSupportSelectAction)
              {
                // The legend entry's first shape gives the hit box; its model bounds are scaled by
                // 15 and offset by the layout origin.
                RectangleF shapeBounds = ChartModel.GetShapeBounds(((IShapesContainer) legend.queryInterface("IShapeModel")).shapes.FirstOrDefault<IShape>());
                region = RegionEx.CreateRegion(new RectangleF(layout.Left + shapeBounds.X * 15f, layout.Top + shapeBounds.Y * 15f, shapeBounds.Width * 15f, shapeBounds.Height * 15f));
              }
              InteractiveArea interactiveArea = new InteractiveArea(areaName, region, action, (Tooltip) null);
              actions.Add(interactiveArea);
            }
          }
        }
      }
    }

    /// <summary>
    /// Returns the plot that owns the first related model found to sit inside a plot, or null when
    /// no related model does.
    /// </summary>
    private static IPlotModel GetRelatedPlotModel(ILegendItemModel legendItem)
    {
      foreach (IChartElement3 relatedModel in legendItem.relatedModels())
      {
        IPlotModel plotModel = ChartInteractivity.FindPlotModel(relatedModel);
        if (plotModel != null)
          return plotModel;
      }
      return (IPlotModel) null;
    }

    /// <summary>
    /// Searches upward from the element's parent, so an element that is itself a plot is not
    /// returned unless a plot also sits above it.
    /// </summary>
    private static IPlotModel FindPlotModel(IChartElement3 e)
    {
      for (IChartElement3 element = e.parent; element != null; element = element.parent)
      {
        if (element.type == ElementType.Plot)
          return (IPlotModel) element;
      }
      return (IPlotModel) null;
    }

    /// <summary>
    /// Compares a legend point's value with the legend entry's text. When the title is empty, the
    /// text is taken from the underlying itemized value or data point key.
    /// </summary>
    private static bool LegendValue_Equal(object dataValue, ILegendItemModel legend, ITextLayoutService extService)
    {
      string str = legend.title;
      if (string.IsNullOrEmpty(str))
      {
        if (legend is LegendItemView legendView)
        {
          object data = legendView._data;
          if (data is ItemizedValuePointLegendItem valueItem)
            str = (string) valueItem.value;
          else if (data is DataPoint2 dataPoint)
            str = dataPoint._dataPointKey()?.Value?.ToString();
        }
      }
      // Both missing counts as equal; only one missing counts as unequal.
      if (string.IsNullOrEmpty(str) || dataValue == null)
        return string.IsNullOrEmpty(str) && dataValue == null;
      switch (dataValue)
      {
        case bool flag1:
          bool result1;
          return bool.TryParse(str, out result1) && result1 == flag1;
        case DateTime dateTime:
          DateTime result2;
          // DateTime text is parsed with the current culture, not the text-layout culture used for
          // numbers.
          return str != null && DateTime.TryParse(str, out result2) && result2 == dateTime;
        default:
          decimal result3;
          // Numeric values are compared as decimals after parsing with the report culture, so
          // under en-US the title "1,000" equals the int 1000.
          if (decimal.TryParse(str, NumberStyles.Any, (IFormatProvider) ChartInteractivity.GetCultureInfo(extService), out result3))
          {
            switch (dataValue)
            {
              case byte num:
                return result3 == (Decimal) num;
              case short num:
                return result3 == (Decimal) num;
              case int num:
                return result3 == (Decimal) num;
              case long num:
                return result3 == (Decimal) num;
              case float num:
                return result3 == (Decimal) num;
              case double num:
                return result3 == (Decimal) num;
              case Decimal num:
                return result3 == num;
            }
          }
          // Anything that did not parse as a number, or is not a listed numeric type, falls back
          // to a case-insensitive compare with its culture-formatted text.
          return string.Equals(str, Convert.ToString(dataValue, (IFormatProvider) ChartInteractivity.GetCultureInfo(extService)), StringComparison.OrdinalIgnoreCase);
      }
    }

    /// <summary>
    /// Prefers the culture of the text layout service and falls back to the thread's current
    /// culture when there is none.
    /// </summary>
    private static CultureInfo GetCultureInfo(ITextLayoutService extService)
    {
      return (extService != null ? extService.CurrentCulture : (CultureInfo) null) ?? CultureInfo.CurrentCulture;
    }

    /// <summary>
    /// Color and shape entries take the action of the first legend point whose value equals the
    /// entry's text. Size entries are matched by numeric range, either parsed from the title or
    /// taken from the configured range options. Any other legend type yields null.
    /// </summary>
    private static IAction GetAction(
      RenderComponent.IPlot plot,
      ILegendItemModel legend,
      int index,
      int count,
      LegendType legendType,
      ITextLayoutService textLayoutService)
    {
      switch (legendType)
      {
        case LegendType.Color:
          IPointCollection<RenderComponent.IPlotLegendPoint> pointCollection1 = plot.ColorLegend.PointCollection;
          return pointCollection1?.Where<RenderComponent.IPlotLegendPoint>((Func<RenderComponent.IPlotLegendPoint, bool>) (a => a != null)).FirstOrDefault<RenderComponent.IPlotLegendPoint>((Func<RenderComponent.IPlotLegendPoint, bool>) (a => ChartInteractivity.LegendValue_Equal(a.Value, legend, textLayoutService)))?.Action;
        case LegendType.Shape:
          IPointCollection<RenderComponent.IPlotLegendPoint> pointCollection2 = plot.ShapeLegend.PointCollection;
          return pointCollection2?.Where<RenderComponent.IPlotLegendPoint>((Func<RenderComponent.IPlotLegendPoint, bool>) (a => a != null)).FirstOrDefault<RenderComponent.IPlotLegendPoint>((Func<RenderComponent.IPlotLegendPoint, bool>) (a => ChartInteractivity.LegendValue_Equal(a.Value, legend, textLayoutService)))?.Action;
        case LegendType.Size:
          if (plot.SizeLegend.PointCollection == null || !plot.SizeLegend.PointCollection.Any<RenderComponent.IPlotLegendPoint>())
            return (IAction) null;
          string[] strArray;
          // With no range options, a title like "10-20" is split into 10 and 20. A title without
          // two parsable parts gives no action.
          if (plot.SizeLegend.RangeOptions == null || !plot.SizeLegend.RangeOptions.Any<RenderComponent.ILegendRangeOption>())
          {
            if (!string.IsNullOrEmpty(legend.title))
            {
              strArray = legend.title.Trim().Split('-');
              double result1;
              double result2;
              if (strArray.Length > 1 && double.TryParse(strArray[0], NumberStyles.Any, (IFormatProvider) ChartInteractivity.GetCultureInfo(textLayoutService), out result1) && double.TryParse(strArray[1], NumberStyles.Any, (IFormatProvider) ChartInteractivity.GetCultureInfo(textLayoutService), out result2))
                return (IAction) ChartInteractivity.GetSameValueAction(plot.SizeLegend.PointCollection, result1, result2, index, count);
            }
            break;
          }
          // With range options, entry index covers from the previous range's To (or 0 for the
          // first) to its own To. For example, To values 10, 20 and 30 at index 1 give the range
          // from 10 to 20.
          IReadOnlyList<RenderComponent.ILegendRangeOption> rangeOptions = (IReadOnlyList<RenderComponent.ILegendRangeOption>) plot.SizeLegend.RangeOptions;
          RenderComponent.ILegendRangeOption rangeOption = rangeOptions[index];
          double from = index > 0 ? rangeOptions[index - 1].To : 0.0;
          double to = rangeOption.To;
          return (IAction) ChartInteractivity.GetSameValueAction(plot.SizeLegend.PointCollection, from, to, index, count);
      }
      return (IAction) null;
    }

    /// <summary>
    /// Looks for a legend point with a double value in [from, to). The last legend entry also
    /// accepts a value equal to to.
    /// </summary>
    private static IAction GetSameValueAction(
      IPointCollection<RenderComponent.IPlotLegendPoint> collection,
      double from,
      double to,
      int index,
      int count)
    {
      RenderComponent.IPlotLegendPoint plotLegendPoint1 = (RenderComponent.IPlotLegendPoint) null;
      foreach (RenderComponent.IPlotLegendPoint plotLegendPoint2 in collection)
      {
        if (plotLegendPoint2?.Value is double num)
        {
          // A point whose value equals from is returned at once. Otherwise the last matching point
          // wins, so values 12 and 15 in [10, 20) return the action of 15.
          IAction action = num >= from && num < to || index == count - 1 && num == to ? plotLegendPoint2.Action : (IAction) null;
          if (action != null)
          {
            if (num == from)
              return action;
            plotLegendPoint1 = plotLegendPoint2;
          }
        }
      }
      return plotLegendPoint1?.Action;
    }

    /// <summary>
    /// Only itemized legends are recognised; the platform's color, size and shape types map to
    /// their report counterparts, and any other type returns false with a null type.
    /// </summary>
    private static bool TryGetLegendType(ILegendMarker item, out LegendType? type)
    {
      type = new LegendType?();
      if (!(item is ItemizedLegend itemizedLegend))
        return false;
      switch (itemizedLegend._option.type)
      {
        case DvLegendType.Color:
          type = new LegendType?(LegendType.Color);
          return true;
        case DvLegendType.Size:
          type = new LegendType?(LegendType.Size);
          return true;
        case DvLegendType.Shape:
          type = new LegendType?(LegendType.Shape);
          return true;
        default:
          return false;
      }
    }

    /// <summary>
    /// Pulls the text of each div that has no nested tags, trims it and removes &amp;nbsp;, then
    /// joins the lines with CRLF. For example,
    /// "&lt;div&gt;Sales:&amp;nbsp;5&lt;/div&gt;&lt;div&gt;Q1&lt;/div&gt;" becomes "Sales:5" and
    /// "Q1" on two lines. Text without such divs is returned unchanged, and blank input gives null.
    /// </summary>
    private static string Text_GetPlain(string text)
    {
      if (string.IsNullOrWhiteSpace(text))
        return (string) null;
      MatchCollection matchCollection = new Regex("<div[^>]*>\\s*(?<text>[^<]*)\\s*</div>", RegexOptions.IgnoreCase).Matches(text);
      List<string> stringList = new List<string>();
      foreach (Match match in matchCollection)
      {
        string str = match.Groups["text"].Value.Trim();
        stringList.Add(str.Replace("&nbsp;", ""));
      }
      return stringList.Count == 0 ? text : string.Join("\r\n", (IEnumerable<string>) stringList).Trim('\r', '\n');
    }

    /// <summary>
    /// Traces the outer arc of a sector. The bounding square has side 2×radius and is scaled by 15,
    /// and the angles are converted from radians to degrees.
    /// </summary>
    private static PathEx Path_GetPie(IPointModel point, RectangleF layout)
    {
      PathEx pathEx = new PathEx();
      AnnularSector shape = (AnnularSector) ((IPointView2) point.queryInterface("IShapeModel"))._shape();
      pathEx.AddArc((float) (shape.center.x - shape.radius) * 15f + layout.Left, (float) (shape.center.y - shape.radius) * 15f + layout.Top, (float) shape.radius * 2f * 15f, (float) shape.radius * 2f * 15f, (float) (shape.startAngle * 180.0 / Math.PI), (float) (shape.sweepAngle * 180.0 / Math.PI));
      pathEx.CloseFigure();
      return pathEx;
    }

    /// <summary>
    /// Traces the inner arc backwards, starting at the sector's end angle and sweeping by the
    /// negated angle.
    /// </summary>
    private static PathEx Path_GetDonut(IPointModel point, RectangleF layout)
    {
      PathEx pathEx = new PathEx();
      AnnularSector shape = (AnnularSector) ((IPointView2) point.queryInterface("IShapeModel"))._shape();
      pathEx.AddArc((float) (shape.center.x - shape.innerRadius) * 15f + layout.Left, (float) (shape.center.y - shape.innerRadius) * 15f + layout.Top, (float) shape.innerRadius * 2f * 15f, (float) shape.innerRadius * 2f * 15f, (float) ((shape.startAngle + shape.sweepAngle) * 180.0 / Math.PI), (float) (-shape.sweepAngle * 180.0 / Math.PI));
      pathEx.CloseFigure();
      return pathEx;
    }

    /// <summary>
    /// Converts the point's drawn shape into a hit path in layout units. Rectangles, polygons,
    /// polylines and annular sectors are handled; any other shape leaves the path empty.
    /// </summary>
    private static PathEx GetPathEx(IPointModel point, RectangleF layout)
    {
      PathEx pathEx = new PathEx();
      switch (((IPointView2) point.queryInterface("IShapeModel"))._shape())
      {
        case RotatedRectangle rectangle:
          // The rectangle is placed from its left-top corner and size; both are scaled by 15 and
          // offset by the layout origin.
          float left1 = (float) rectangle.leftTop.x * 15f + layout.Left;
          float top1 = (float) rectangle.leftTop.y * 15f + layout.Top;
          SizeF size = new SizeF((float) rectangle.size.width * 15f, (float) rectangle.size.height * 15f);
          RectangleF rectangleF1 = new RectangleF(new PointF(left1, top1), size);
          pathEx.AddRectangle(rectangleF1);
          break;
        case PolygonShape3 polygon:
          PointF[] array = polygon.points.Select<IPoint2, PointF>((Func<IPoint2, PointF>) (b => new PointF((float) b.x * 15f + layout.Left, (float) b.y * 15f + layout.Top))).ToArray<PointF>();
          pathEx.AddPolygon(array);
          break;
        case PolylineShape polyline:
          // A polyline is added as open line segments and is not closed into a figure.
          pathEx.AddLines(polyline.points.Select<IPoint2, Vector2>((Func<IPoint2, Vector2>) (b => new Vector2((float) b.x * 15f + layout.Left, (float) b.y * 15f + layout.Top))).ToArray<Vector2>());
          break;
        case AnnularSector sector:
          // When the inner and outer radii are equal the ring has no width and nothing is added.
          if (sector.radius != sector.innerRadius)
          {
            // A full ring (sweep of 2π) is built from half-circle arcs, alternating between the
            // outer and inner circles, before the figure is closed.
            if (sector.sweepAngle == 2.0 * Math.PI)
            {
              pathEx.AddArc((float) (sector.center.x - sector.radius) * 15f + layout.Left, (float) (sector.center.y - sector.radius) * 15f + layout.Top, (float) sector.radius * 2f * 15f, (float) sector.radius * 2f * 15f, (float) (sector.startAngle * 180.0 / Math.PI), (float) (sector.sweepAngle * 180.0 / Math.PI) / 2f);
              pathEx.AddArc((float) (sector.center.x - sector.innerRadius) * 15f + layout.Left, (float) (sector.center.y - sector.innerRadius) * 15f + layout.Top, (float) sector.innerRadius * 2f * 15f, (float) sector.innerRadius * 2f * 15f, 0.0f, (float) (-sector.sweepAngle * 180.0 / Math.PI) / 2f);
              pathEx.AddArc((float) (sector.center.x - sector.radius) * 15f + layout.Left, (float) (sector.center.y - sector.radius) * 15f + layout.Top, (float) sector.radius * 2f * 15f, (float) sector.radius * 2f * 15f, (float) (sector.startAngle * 180.0 / Math.PI), -(float) (sector.sweepAngle * 180.0 / Math.PI) / 2f);
              pathEx.AddArc((float) (sector.center.x - sector.innerRadius) * 15f + layout.Left, (float) (sector.center.y - sector.innerRadius) * 15f + layout.Top, (float) sector.innerRadius * 2f * 15f, (float) sector.innerRadius * 2f * 15f, 0.0f, (float) (sector.sweepAngle * 180.0 / Math.PI) / 2f);
              pathEx.CloseFigure();
              return pathEx;
            }
            // The outer edge runs from startAngle for sweepAngle. With a start of 0 and a sweep of
            // π/2 it covers 0° to 90°, and the inner arc then returns from 90° by −90°.
            pathEx.AddArc((float) (sector.center.x - sector.radius) * 15f + layout.Left, (float) (sector.center.y - sector.radius) * 15f + layout.Top, (float) sector.radius * 2f * 15f, (float) sector.radius * 2f * 15f, (float) (sector.startAngle * 180.0 / Math.PI), (float) (sector.sweepAngle * 180.0 / Math.PI));
            // An inner radius below 1 is treated as a plain pie slice: the path is closed through
            // the center, except for a full circle, where the arc alone is enough.
            if (sector.innerRadius < 1.0)
            {
              if (sector.sweepAngle < 2.0 * Math.PI)
                pathEx.AddLineTo(new Vector2((float) sector.center.x * 15f + layout.Left, (float) sector.center.y * 15f + layout.Top));
            }
            else
              pathEx.AddArc((float) (sector.center.x - sector.innerRadius) * 15f + layout.Left, (float) (sector.center.y - sector.innerRadius) * 15f + layout.Top, (float) sector.innerRadius * 2f * 15f, (float) sector.innerRadius * 2f * 15f, (float) ((sector.startAngle + sector.sweepAngle) * 180.0 / Math.PI), (float) (-sector.sweepAngle * 180.0 / Math.PI));
            pathEx.CloseFigure();
          }
          break;
      }
      // Candlestick points also get rectangles for their wicks on top of the body outline.
      if (point is CandleData point1)
        pathEx.AddPath(ChartInteractivity.GetPath(point1, layout));
      return pathEx;
    }

    /// <summary>
    /// Adds a thin rectangle above and below the candle body, 45 units wide, starting one model
    /// unit left of the body's center.
    /// </summary>
    private static PathEx GetPath(CandleData point, RectangleF layout)
    {
      PathEx pathEx = new PathEx();
      RotatedRectangle shape = (RotatedRectangle) ((IPointView2) point.queryInterface("IShapeModel"))._shape();
      double? high = point.high;
      double? low = point.low;
      double open = point.open.GetValueOrDefault();
      double close = point.close.GetValueOrDefault();
      float left = (float) (shape.leftTop.x + (shape.rightTop.x - shape.leftTop.x) / 2.0) - 1f;
      if (high.HasValue && open < high.Value && open != close)
      {
        double height = Math.Abs(shape.leftTop.y - shape.rightBottom.y);
        // When open equals close the body range is 0, so no wick rectangle is added.
        double bodyRange = Math.Abs(open - close);
        // The wick length scales the body height by price distance over body range. For a body 20
        // units tall with open 10, close 14 and high 16, the top lies 20×(16−10)/4 = 30 units
        // above the body's top edge.
        float top = (float) (shape.leftTop.y - height * (high.Value - open) / bodyRange);
        pathEx.AddRectangle(new RectangleF(left * 15f + layout.Left, top * 15f + layout.Top, 45f, ((float) shape.leftTop.y - top) * 15f));
      }
      // The lower wick is drawn only when the low lies below the close and the body has a nonzero
      // range.
      if (low.HasValue && close > low.Value && open != close)
      {
        double height = Math.Abs(shape.leftTop.y - shape.rightBottom.y);
        double bodyRange = Math.Abs(open - close);
        float bottom = (float) (shape.rightBottom.y + height * (close - low.Value) / bodyRange);
        pathEx.AddRectangle(new RectangleF(left * 15f + layout.Left, (float) shape.rightBottom.y * 15f + layout.Top, 45f, (bottom - (float) shape.rightBottom.y) * 15f));
      }
      return pathEx;
    }

    /// <summary>
    /// An action is empty only if it is null, or has no apply-parameters, bookmark, drillthrough
    /// report name, drillthrough parameters or hyperlink.
    /// </summary>
    private static bool IsActionEmpty(PageReportModel.Action action)
    {
      if (action == null)
        return true;
      if (action.ApplyParameters == null && action.BookmarkLink.IsNullOrEmpty() && action.Drillthrough.ReportName.IsNullOrEmpty() && action.Drillthrough.Parameters.Count == 0)
        return action.Hyperlink.IsNullOrEmpty();
      return false;
    }

    /// <summary>
    /// Returns the value stored under key in the point's first-item dictionary, or null when there
    /// is no dictionary or no such key.
    /// </summary>
    private static object _dataPointItem_values(string key, DataBinding dataPoint)
    {
      if (dataPoint.items.FirstOrDefault<object>() is Dictionary<string, object> dictionary)
      {
        object obj;
        if (dictionary.TryGetValue(key, out obj))
          return obj;
      }
      return (object) null;
    }

    /// <summary>
    /// Loose equality for values of mixed types. Two nulls are equal, and same-type values use
    /// Equals. A DateTime compared with a ScriptDate uses the ticks of its local time. A decimal
    /// left side is compared as decimal, and other convertible pairs as double, so int 5 equals
    /// double 5.0. A failed conversion yields false.
    /// </summary>
    private static bool DataValue_Equal(object obj1, object obj2)
    {
      if (obj1 == null && obj2 == null)
        return true;
      if (obj1 == null || obj2 == null)
        return false;
      if (obj1.GetType() == obj2.GetType())
        return obj1.Equals(obj2);
      if (obj1 is DateTime dateTime && obj2 is ScriptDate scriptDate)
      {
        DateTime? localDateTime = scriptDate.getLocalDateTime();
        return localDateTime.HasValue && localDateTime.Value.Ticks == dateTime.Ticks;
      }
      try
      {
        if (obj1 is Decimal)
          return Convert.ToDecimal(obj1) == Convert.ToDecimal(obj2);
        if (obj1 is IConvertible c1 && obj2 is IConvertible c2)
          return Convert.ToDouble((object) c1) == Convert.ToDouble((object) c2);
      }
      catch
      {
        return false;
      }
      return false;
    }
  }
}
