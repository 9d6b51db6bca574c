/*
 * Builds a numeric range legend from one aggregate field encoding. InitializeDataPoints gathers
 * the plot's point views and finds the minimum and maximum aggregate values. It then splits that
 * span into ranges and files each point under the range that holds its value. Ranges come from the
 * legend option's custom ranges if there are any, otherwise from the encoding's bin steps,
 * otherwise from computed ticks. InitializeAppearance then sets sizes, sorts the items and sets
 * colors on the items that InitializeDataPoints appended to Chart.__items, so it must run after
 * them.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System;
  using System.Collections.Generic;
  using GrapeCity.ActiveReports.Core.Data;
  using GrapeCity.DataVisualization.Data;
  using GrapeCity.DataVisualization.Options;
  using GrapeCity.DataVisualization.Loc;
  using GrapeCity.DataVisualization.Geom;
  using GrapeCity.DataVisualization.ResourceAccess;
  using GrapeCity.DataVisualization.Reporting.Data;
  using GrapeCity.DataVisualization.Plugin;
  using GrapeCity.DataVisualization.Data.Formatting;
  using GrapeCity.DataVisualization.ResearchPreview.Data;
  using GrapeCity.DataVisualization.Text;
  using GrapeCity.Drawing;
  using GrapeCity.DataVisualization.Report;
  using GrapeCity.DataVisualization.Data.Scale;
  using GrapeCity.DataVisualization.Core;

  internal class LegendItemBuilder2 : SortedLegendInitializer<LegendDataModelBase, IAggregateFieldLegendEncoding, ItemizedRangeLegendItem>
  {
    public LegendItemBuilder2(LegendDataModelBase model, List<IAggregateFieldLegendEncoding> definitions) : base(model, definitions)
    {
    }
    /// <summary>
    /// Asks the point view for the aggregate of the encoding's data field, using the aggregate
    /// named in the encoding definition; the result may be null or NaN.
    /// </summary>
    private Nullable<double> GetAggregateValue(IPointView2 pointView, IAggregateFieldLegendEncoding encoding)
    {
      return (Nullable<double>)pointView._getAggregateValue(encoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), new Nullable<Aggregate>(encoding._getAggregateFieldLegendEncodingDefinition()._aggregate));
    }
    /// <summary>
    /// Makes two passes over the same point views: the first finds the value span, the second
    /// assigns points to the ranges built from it. Only the first definition in Definitions is
    /// used.
    /// </summary>
    protected override void InitializeDataPoints(IChartPlot plot)
    {
      List<IPlugin> plugins = plot._getDefinition()._plotAreaOption.plugins;
      PluginRegistry pluginCollection = plot._getDefinition()._pluginCollection;
      List<IPointView2> pointViews = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(Chart, plugins, pluginCollection)._getPointViews(plot, Chart);
      IAggregateFieldLegendEncoding encoding = ArrayExtensions.Get<IAggregateFieldLegendEncoding>(Definitions, 0);
      IPlotDefinition plotDefinition = encoding._getPlotDefinition();
      Nullable<double> min = null;
      Nullable<double> max = null;
      foreach (IPointView2 pointView in pointViews)
      {
        // Points are matched to the encoding's plot by reference, so points from other plots
        // sharing the chart are ignored in both passes.
        if (!object.ReferenceEquals(pointView._getPlotDefinition(), plotDefinition))
        {
          continue;
        }
        Nullable<double> value = GetAggregateValue(pointView, encoding);
        // Null and NaN aggregates take no part in the span and are never assigned to a range.
        if (!value.HasValue || NumberUtil.isNaN(value))
        {
          continue;
        }
        if (!max.HasValue || NumberUtil.isNaN(max) || max.Value < value.Value)
        {
          max = value;
        }
        if (!min.HasValue || NumberUtil.isNaN(min) || min.Value > value.Value)
        {
          min = value;
        }
      }
      // If no point had a usable value, min and max stay null and BuildRanges returns an empty
      // list, so no keys are added and no items are appended.
      List<ItemizedRangeLegendItem> items = BuildRanges(min, max);
      foreach (IPointView2 pointView in pointViews)
      {
        if (!object.ReferenceEquals(pointView._getPlotDefinition(), plotDefinition))
        {
          continue;
        }
        Nullable<double> value = GetAggregateValue(pointView, encoding);
        if (!value.HasValue || NumberUtil.isNaN(value))
        {
          continue;
        }
        // Takes the first range whose start is at or below the value. Ranges are half-open, start
        // <= v < end, except the last, which also includes its end. With 0-50 and 50-100, the
        // value 50 goes to the second range and the value 100 still matches the last one.
        for (int q = 0; q < items.Count; q++)
        {
          ItemizedRangeLegendItem item = ArrayExtensions.Get<ItemizedRangeLegendItem>(items, q);
          if (!(item.start <= value.Value))
          {
            continue;
          }
          bool inRange = (q == items.Count - 1) ? value.Value <= item.End : value.Value < item.End;
          if (inRange)
          {
            ChartValue key = item._dataPointKey();
            List<IPointView2> keyPoints = Chart._dataPointKeysMap._get(key);
            // Map entries are created on first use, so a range that no point falls in gets no key
            // entry.
            if (keyPoints == null)
            {
              keyPoints = new List<IPointView2>();
              Chart._dataPointKeysMap._set(key, keyPoints);
            }
            ArrayExtensions.Append<IPointView2>(keyPoints, new IPointView2[] { pointView });
            break;
          }
        }
      }
      ArrayExtensions.Append<ItemizedRangeLegendItem>(Chart.__items, ArrayExtensions.toArray<ItemizedRangeLegendItem>(items));
    }
    /// <summary>
    /// Sizes are set before sorting, so item i in build order, which is ascending by range, gets
    /// size i + 1. Colors are handed out after sorting, in the sorted order.
    /// </summary>
    protected override void InitializeAppearance(IChartPlot plot)
    {
      if (LegendHelper._isType(Chart, LegendType.Size))
      {
        _applySize();
      }
      SortLegendItems();
      if (LegendHelper._isType(Chart, LegendType.Color))
      {
        ApplyColors(plot);
      }
      ApplyLegendAdopter(plot);
    }
    /// <summary>
    /// min and max are already non-null past the first check, so the zero default given to
    /// _toNonNullNumber is never used here.
    /// </summary>
    private List<ItemizedRangeLegendItem> BuildRanges(Nullable<double> min, Nullable<double> max)
    {
      ILegendOptions legendOption = Chart._getLegendOption();
      if (!min.HasValue || !max.HasValue)
      {
        return new List<ItemizedRangeLegendItem>();
      }
      double low = HashHelper._toNonNullNumber(min, 0);
      double high = HashHelper._toNonNullNumber(max, 0);
      // Custom ranges from the legend option take precedence over bin steps and ticks.
      if (legendOption != null && legendOption.ranges != null && legendOption.ranges.Count > 0)
      {
        return BuildCustomRanges(low, high, legendOption.ranges);
      }
      IAggregateFieldLegendEncoding encoding = ArrayExtensions.Get<IAggregateFieldLegendEncoding>(Definitions, 0);
      if (encoding is IAggregateBinFieldLegendEncoding)
      {
        List<double> steps = ((IAggregateBinFieldLegendEncoding)encoding)._getAggregateBinFieldLegendEncodingDefinition()._getBinFieldDefinition()._dataField.toSteps(low, high);
        return BuildBinRanges(low, high, steps);
      }
      return BuildTickRanges(low, high);
    }
    /// <summary>
    /// Sorts a null-free copy of the ranges by Offset, ascending, with offset-less ranges last; the
    /// option's own list is not reordered. Each offset closes a range that opens at the previous
    /// offset, starting from min. For example, with min 0, max 100 and offsets 30, 70 and one with
    /// no offset titled "High", the items are 0-30, 30-70 and "High" 70-100.
    /// </summary>
    private List<ItemizedRangeLegendItem> BuildCustomRanges(double min, double max, List<ILegendRange> ranges)
    {
      List<ItemizedRangeLegendItem> items = new List<ItemizedRangeLegendItem>();
      List<ILegendRange> copy = ArrayExtensions.concat<ILegendRange>(new List<ILegendRange>(), ranges);
      List<ILegendRange> sorted = ArrayExtensions.SortWith<ILegendRange>(ArrayExtensions.filter<ILegendRange>(copy, new Func<ILegendRange, bool>(IsNotNull)), new Comparison<ILegendRange>(CompareByOffset));
      double start = min;
      double index = 0;
      foreach (ILegendRange range in sorted)
      {
        Nullable<double> offset = range.Offset;
        if (offset.HasValue)
        {
          // Skips offsets at or below min, since they would make an empty or reversed range. Once
          // a range has passed max, the ranges after it are skipped. An offset above max still
          // makes one range, ending at that offset.
          if (offset.Value <= min || start > max)
          {
            continue;
          }
          ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(range.title, start, offset.Value, index = index + 1) });
          start = offset.Value;
        }
        else if (start < max)
        {
          ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(range.title, start, max, index = index + 1) });
          start = max;
        }
        else
        {
          // A range with no offset after the span is covered adds nothing. The one exception is
          // when no item exists yet, as when min equals max: it then adds a single zero-width
          // item.
          if (items.Count != 0)
          {
            break;
          }
          ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(range.title, start, max, index = index + 1) });
          start = max;
        }
      }
      // Any span not covered by the custom ranges gets a trailing untitled range up to max.
      if (start < max)
      {
        ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(null, start, max, index = index + 1) });
      }
      return items;
    }
    /// <summary>
    /// Each step above the running start closes a range. The first range opens at the larger of min
    /// and the first step. For example, with min 12, max 47 and steps 0, 10, 20, 30, 40, 50, the
    /// ranges are 12-20, 20-30, 30-40 and 40-50. No trailing range is added, since start reaches
    /// 50, which is not below max.
    /// </summary>
    private List<ItemizedRangeLegendItem> BuildBinRanges(double min, double max, List<double> steps)
    {
      double start = 0;
      double index = 0;
      List<ItemizedRangeLegendItem> items = new List<ItemizedRangeLegendItem>();
      start = MathHelper.Max(min, ArrayExtensions.Get<double>(steps, 0));
      foreach (double step in steps)
      {
        if (step > start)
        {
          ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(null, start, step, index = index + 1) });
          start = step;
        }
      }
      if (start < max)
      {
        ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(null, start, max, index = index + 1) });
      }
      return items;
    }
    /// <summary>
    /// Consecutive ticks form the ranges, so n ticks give n - 1 items. A single tick gives one
    /// zero-width item, and no ticks give an empty list.
    /// </summary>
    private List<ItemizedRangeLegendItem> BuildTickRanges(double min, double max)
    {
      List<ItemizedRangeLegendItem> items = new List<ItemizedRangeLegendItem>();
      TickCalculator calculator = new TickCalculator(min, max, 32);
      List<double> ticks = calculator._ticks();
      double index = 0;
      if (ticks.Count > 0)
      {
        double start = ArrayExtensions.Get<double>(ticks, 0);
        if (ticks.Count > 1)
        {
          for (int p = 1; p < ticks.Count; p++)
          {
            double tick = ArrayExtensions.Get<double>(ticks, p);
            ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(null, start, tick, index = index + 1) });
            start = tick;
          }
        }
        else
        {
          ArrayExtensions.Append<ItemizedRangeLegendItem>(items, new ItemizedRangeLegendItem[] { CreateItem(null, start, start, index = index + 1) });
        }
      }
      return items;
    }
    /// <summary>
    /// The index argument is passed pre-incremented by callers, so items are numbered 1, 2, 3 and
    /// so on in build order.
    /// </summary>
    private ItemizedRangeLegendItem CreateItem(String title, double start, double end, double index)
    {
      IAggregateFieldLegendEncoding encoding = ArrayExtensions.Get<IAggregateFieldLegendEncoding>(Definitions, 0);
      IValueFormatter formatter = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, ArrayExtensions.Get<IAggregateFieldLegendEncoding>(Definitions, 0)._pluginCollection);
      // An untitled range gets the title "start" + XmlTags.Dash + "end". Both numbers are
      // formatted with the field's format when a formatter is available, and plain number text is
      // used otherwise.
      if (object.ReferenceEquals(title, null))
      {
        if (formatter != null)
        {
          title = formatter.format(encoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, DataValueConverter._fromNumberOrNull(new Nullable<double>(start)), null) + XmlTags.Dash + formatter.format(encoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, DataValueConverter._fromNumberOrNull(new Nullable<double>(end)), null);
        }
        else
        {
          title = NumberExtensions.toString(start) + XmlTags.Dash + NumberExtensions.toString(end);
        }
      }
      return new ItemizedRangeLegendItem(Chart, title, start, end, index, formatter);
    }
    public void _applySize()
    {
      List<ItemizedRangeLegendItem> result = Chart.__items;
      for (int i = 0; i < result.Count; i++)
      {
        ArrayExtensions.Get<ItemizedRangeLegendItem>(result, i).Size = new Nullable<double>(i + 1);
      }
    }
    private void ApplyColors(IChartPlot plot)
    {
      foreach (ItemizedRangeLegendItem item in Chart.__items)
      {
        item._updateColor(NextColor(plot));
      }
    }
    /// <summary>
    /// Each call takes the next color from the plot's color iterator, so the items get consecutive
    /// colors in the order ApplyColors visits them.
    /// </summary>
    private IColor NextColor(IChartPlot plot)
    {
      return GetColorIterator(plot)._next(true);
    }
    private static bool IsNotNull(ILegendRange range)
    {
      return range != null;
    }
    /// <summary>
    /// Ranges without an Offset compare as greater, so they sort after every range that has one.
    /// Ranges with an Offset compare by its numeric value.
    /// </summary>
    private static int CompareByOffset(ILegendRange x, ILegendRange y)
    {
      if (!x.Offset.HasValue)
      {
        return 1;
      }
      if (!y.Offset.HasValue)
      {
        return -1;
      }
      if (x.Offset.Value > y.Offset.Value)
      {
        return 1;
      }
      if (x.Offset.Value < y.Offset.Value)
      {
        return -1;
      }
      return 0;
    }
  }
}
