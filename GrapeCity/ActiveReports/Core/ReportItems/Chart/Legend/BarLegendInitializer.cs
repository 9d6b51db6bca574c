/*
 * Builds legend items for bar-style plots and decides which legend options apply to each plot's
 * legends. BarLegendInitializer groups non-empty point views by an aggregated value, makes one
 * legend item per distinct value on Chart's item list, then sorts the items and gives them colors
 * and shapes. LegendOptionPickPolicy sorts configured options into merge and plain lists and, on
 * first lookup, walks the layout tree once to pair each plot legend with an option. LegendSource
 * records one such pairing, which lookups match by plot and legend type.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Fills the chart legend with one itemized entry per distinct aggregate value of the legend
  /// encodings, then styles those entries.
  /// </summary>
  internal class BarLegendInitializer : SortedLegendInitializer<SymbolLegendModel, IAggregateFieldLegendEncoding, ItemizedValuePointLegendItem>
  {
    public BarLegendInitializer(SymbolLegendModel a, List<IAggregateFieldLegendEncoding> b) : base(a, b)
    {
    }

    /// <summary>
    /// Walks every encoding against every point view, so the items come out grouped by encoding and
    /// then in point order.
    /// </summary>
    protected override void InitializeDataPoints(IChartPlot a)
    {
      PluginRegistry c;
      List<IPointView2> d;
      IValueFormatter e;
      List<IPlugin> b = a._getDefinition()._plotAreaOption.plugins;
      c = a._getDefinition()._pluginCollection;
      d = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(Chart, b, c)._getPointViews(a, Chart);
      e = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, a._getDefinition()._pluginCollection);
      List<IAggregateFieldLegendEncoding> r = Definitions;
      List<ItemizedValuePointLegendItem> f = new List<ItemizedValuePointLegendItem>();
      foreach (IAggregateFieldLegendEncoding h in r)
      {
        foreach (IPointView2 j in d)
        {
          // Only points from the same plot definition object as the encoding count, and
          // empty-model points are left out.
          if (j._isEmptyModel() == false && object.ReferenceEquals(j._getPlotDefinition(), h._getPlotDefinition()))
          {
            ChartValue k = GetLegendKey(j, h);
            // The first point with a key creates the key's list in the map and a legend item;
            // later points with the same key only join that list. With aggregate values 5, 5, 7
            // this gives two items, and key 5 holds two points.
            List<IPointView2> l = Chart._dataPointKeysMap._get(k);
            if (l == null)
            {
              l = new List<IPointView2>();
              Chart._dataPointKeysMap._set(k, l);
              // The label uses the field's format when a formatter exists, and the key's own
              // string otherwise.
              string m = e != null ? e.format(h._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._format, k, null) : k.toString();
              ItemizedValuePointLegendItem n = new ItemizedValuePointLegendItem(Chart, m, k, k, e);
              f.Add(n);
            }
            l.Add(j);
          }
        }
      }

      // Items are added in the order they were found; sorting is left to InitializeAppearance.
      Chart.__items.AddRange(f);
    }

    /// <summary>
    /// The key is the point's aggregate of the encoding's data field, using the encoding's
    /// aggregate function.
    /// </summary>
    protected ChartValue GetLegendKey(IPointView2 a, IAggregateFieldLegendEncoding b)
    {
      return a._getAggregateValue(b._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), b._getAggregateFieldLegendEncodingDefinition()._aggregate);
    }

    /// <summary>
    /// Sorting comes first so that color and shape iterators hand out values in sorted item order;
    /// the adopter runs last, after the styling.
    /// </summary>
    protected override void InitializeAppearance(IChartPlot a)
    {
      this.SortLegendItems();
      if (LegendHelper._isType(this.Chart, LegendType.Color))
      {
        this.UpdateItemColors(a);
      }

      if (LegendHelper._isType(this.Chart, LegendType.BackgroundColor))
      {
        this.UpdateItemColors(a);
      }

      if (LegendHelper._isType(this.Chart, LegendType.Symbol))
      {
        this.UpdateItemShapes();
      }

      this.ApplyLegendAdopter(a);
    }

    private void UpdateItemColors(IChartPlot a)
    {
      foreach (ItemizedValuePointLegendItem c in this.Chart.__items)
      {
        // A color mapped to the item's value wins; only items without one take the next color from
        // the iterator.
        IColor d = this.GetValueColorProvider()._colorWithValue(c.Key);
        if (d != null)
        {
          c._updateColor(d);
        }
        else
        {
          c._updateColor(this.NextColor(a));
        }
      }
    }

    private IColor NextColor(IChartPlot a)
    {
      return this.GetColorIterator(a)._next(true);
    }

    private void UpdateItemShapes()
    {
      foreach (ItemizedValuePointLegendItem b in this.Chart.__items)
      {
        // Symbols are looked up through the first encoding's plot definition only, even when there
        // are several encodings.
        ISymbolDefinition c = SymbolDefinitionGetPolicy.defaultSymbolDefinitionGetPolicy().getSymbolDefinitionWithValue(ArrayExtensions.Get(Definitions, 0)._getPlotDefinition()._getSymbolDefinitionProviderList(), b.Key);
        if (c != null)
        {
          b._shape = c.Type;
        }
        else
        {
          b._shape = this.NextShape();
        }
      }

      // Resetting after the pass makes the next run hand out shapes from the first symbol again.
      this.ResetSymbolIterator();
    }

    private string NextShape()
    {
      return GetSymbolIterator().next(true).type;
    }

    private void ResetSymbolIterator()
    {
      this.GetSymbolIterator().reset();
    }

    /// <summary>
    /// The cursor is cached on Chart and built from the first symbol collection that has at least
    /// one symbol; it stays null if there is none.
    /// </summary>
    private ISymbolDefinitionEnumerator GetSymbolIterator()
    {
      if (this.Chart.__symbolDefinitionIterator == null)
      {
        foreach (ISymbolDefinitionCollection b in ArrayExtensions.Get(Definitions, 0)._getPlotDefinition()._getSymbolDefinitionProviderList())
        {
          if (b.symbolDefinitions.Count <= 0)
            continue;
          Chart.__symbolDefinitionIterator = new SymbolDefinitionCursor(b);
          break;
        }
      }

      return Chart.__symbolDefinitionIterator;
    }
  }

  /// <summary>
  /// Holds which legend option serves one legend type of one plot; the values are set only in the
  /// constructor.
  /// </summary>
  internal class LegendSource : ILegendSource
  {
    private IPlotDefinition definition;

    public LegendSource(IPlotDefinition a, LegendType b, ILegendOptions c)
    {
      Definition = a;
      LegendType = b;
      Option = c;
    }

    public IPlotDefinition Definition
    {
      get => definition;
      private set => definition = value;
    }

    private LegendType legendType;

    public LegendType LegendType
    {
      get => legendType;
      private set => legendType = value;
    }

    private ILegendOptions option;

    public ILegendOptions Option
    {
      get => option;
      private set => option = value;
    }
  }

  /// <summary>
  /// Assigns legend options to plot legends, where an option with a merge list is matched by plot
  /// name and type, and any other option is used up by type.
  /// </summary>
  internal class LegendOptionPickPolicy : ILegendOptionPickPolicy
  {
    private readonly List<ILegendOptions> options;

    protected readonly IPlotAreaDefinition2 plotAreaDefinition;

    public LegendOptionPickPolicy(IPlotAreaDefinition2 a)
    {
      List<ILegendOptions> b;
      this.plotAreaDefinition = a;
      _mergeOptions = new List<ILegendOptions>();
      options = new List<ILegendOptions>();
      b = a._plotAreaOption.legends;
      // Null entries are skipped; an option with a non-null merge goes to the merge list and the
      // rest go to the plain list.
      if (b != null && b.Count > 0)
      {
        foreach (ILegendOptions d in b)
        {
          if (d != null)
          {
            if (d.merge == null)
            {
              options.Add(d);
            }
            else
            {
              _mergeOptions.Add(d);
            }
          }
        }
      }
    }

    private List<ILegendOptions> mergeOptions;

    public List<ILegendOptions> _mergeOptions
    {
      get => mergeOptions;
      private set => mergeOptions = value;
    }

    private List<ILegendSource> sources;

    /// <summary>
    /// The sources are built on the first call and reused afterwards; the plot is matched by
    /// reference, the first match wins, and no match gives null.
    /// </summary>
    public ILegendOptions _findLegendOption(IPlotDefinition a, LegendType b)
    {
      if (sources == null)
      {
        sources = BuildLegendSources(plotAreaDefinition);
      }

      foreach (ILegendSource d in sources)
      {
        if (d.Definition != a)
          continue;
        if (d.LegendType != b)
          continue;
        return d.Option;
      }

      return null;
    }

    List<ILegendSource> BuildLegendSources(IPlotAreaDefinition2 a)
    {
      List<ILegendSource> b = new List<ILegendSource>();
      CollectLegendSources(a, b);
      return b;
    }

    /// <summary>
    /// Point layout lists found while traversing are recursed into only after the traversal, so
    /// nested sources follow the outer ones.
    /// </summary>
    void CollectLegendSources(ILayoutDefinition a, List<ILegendSource> b)
    {
      List<ILayoutDefinition> c = new List<ILayoutDefinition>();
      a._traverseLayoutDefinition(new PluginAction<IPlotAreaDefinition>(e =>
      {
        e._traversePlotDefinition(new PluginAction<IPlotDefinition>(f =>
        {
          f._traverseLegendDefinition(new PluginAction<ILegendItem>(g => AddLegendSource(b, f, g)));
          if (f._pointLayoutListDefinition != null)
          {
            c.Add(f._pointLayoutListDefinition);
          }
        }));
      }));

      foreach (ILayoutDefinition e in c)
      {
        CollectLegendSources(e, b);
      }
    }

    void AddLegendSource(List<ILegendSource> a, IPlotDefinition b, ILegendItem c)
    {
      // A merge option for this plot name and type takes priority; only without one is a plain
      // option taken.
      ILegendOptions d = FindMergeOption(b._plotOption.name, c._legendType);
      if (d == null)
      {
        d = TakeOption(c._legendType);
      }

      if (d != null)
      {
        a.Add(new LegendSource(b, c._legendType, d));
      }
    }

    ILegendOptions FindMergeOption(string a, LegendType b)
    {
      LegendType? g = default(LegendType?);
      foreach (ILegendOptions d in _mergeOptions)
      {
        // Returns the first merge option with an entry that has both this plot name and this
        // legend type.
        foreach (LegendItem6 f in d.merge)
        {
          if (a == f.plotName)
          {
            g = f.type;
            if (g == b)
              return d;
          }
        }
      }

      return null;
    }

    /// <summary>
    /// Splice removes the matched option, so each plain option serves at most one legend. With two
    /// Color legends and one Color option, the first gets it and the second gets no source.
    /// </summary>
    ILegendOptions TakeOption(LegendType a)
    {
      for (int b = 0; b < options.Count; ++b)
      {
        LegendType? c = ArrayExtensions.Get(options, b).type;
        if (c == a)
        {
          return ArrayExtensions.Get(ArrayExtensions.splice(options, b, 1, Array.Empty<ILegendOptions>()), 0);
        }
      }

      return null;
    }
  }

  /// <summary>
  /// Base for itemized legends: it keeps the mutable item list that initializers fill, and _items
  /// returns that same list.
  /// </summary>
  internal abstract class ItemsViewBase<T0> : LegendBase<T0>, IItemizedLegendDataModel, ILegend, IInterfaceQueryable where T0 : ILegendItem
  {
    public List<ILegendItemData> __items { get; set; }

    public ItemsViewBase(T0 a) : base(a)
    {
      __items = new List<ILegendItemData>();
    }

    public List<ILegendItemData> _items()
    {
      return this.__items;
    }
  }
}
