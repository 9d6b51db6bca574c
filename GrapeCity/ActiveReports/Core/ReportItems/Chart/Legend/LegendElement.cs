/*
 * Builds the legend title element of a chart and the list of legend views for a plot area.
 * LegendElement lazily creates one text label shape for the title and hands measuring, layout and
 * rendering to it. Its style, overflow and alignment come from a cascade of option sources: the
 * legend's own options, the plot area's legend and text style, and the data-visualization config
 * defaults. LegendViewBuilder collects each distinct plot definition, builds sorted legend data
 * models per definition, runs merge policies over them, initializes the merged models and turns
 * each into a view. LegendStyleBase gives other legend parts the same label-style cascade without
 * the title layer, plus an icon colour fallback.
 */
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LegendElement : BoundedChartItem<ILegendView>, ILegendLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IBoundable, IMeasurable, ILayoutable, ITextLabelView, ITitledModel, IShapesContainer
  {
    /// <summary>
    /// Lazily created by _textView and kept for the element's lifetime, so title text, overflow,
    /// style and alignment are read once, on first use.
    /// </summary>
    private ITextView textView;

    /// <summary>
    /// Cache for GetTitleStyle; once set, later changes to the option sources are not seen by this
    /// element.
    /// </summary>
    private IStyle2 titleStyle;

    public ElementType ElementKind => (ElementType)EmbeddedArrays.GetInt(64);

    public IChartElement3 parent => this._legendView();

    public string title => this.GetTitle();

    /// <summary>
    /// One shape covering the title's text rectangle, built from its centre, width and height;
    /// reading it creates the text view if none exists yet.
    /// </summary>
    public List<IShape> shapes
    {
      get
      {
        #region src
        var rect = this._textView()._getRectangle();
        var tab = new RotatedRectangle(rect.center.x, rect.center.y, rect.width, rect.height, EmbeddedArrays.GetDouble(0));
        IShape shape = tab;
        return new List<IShape>() { shape };
        #endregion src
      }
    }

    public ILegendView _legendView()
    {
      #region src
      return this._owner;
      #endregion src
    }

    /// <summary>
    /// Applies text style options from broadest to narrowest: config text style, plot area text
    /// style, default legend text style, plot area legend text style, and this legend's text style.
    /// The three title styles (default, plot area, own) follow in the same order. The result is
    /// cached, so the work runs only on the first call.
    /// </summary>
    private IStyle2 GetTitleStyle()
    {
      #region src
      // Null checks below cover only the two legend definitions and their nested styles; the plot
      // area and config text styles and this legend's own styles are passed to
      // _applyTextStyleOption without a check.
      ILegend2 legendDef = default, defLegendDef = default;
      if (titleStyle == null)
      {
        var style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
        legendDef = _legendView()._getPlotAreaView()._getDefinition()._plotAreaOption.legend;
        defLegendDef = _legendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
        ChartStyleConverter._applyTextStyleOption(style, _legendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().textStyle);
        ChartStyleConverter._applyTextStyleOption(style, _legendView()._getPlotAreaView()._getDefinition()._plotAreaOption.textStyle);
        if (defLegendDef != null)
        {
          if (defLegendDef.textStyle != null)
          {
            ChartStyleConverter._applyTextStyleOption(style, defLegendDef.textStyle);
          }
        }
        if (legendDef != null)
        {
          if (legendDef.textStyle != null)
          {
            ChartStyleConverter._applyTextStyleOption(style, legendDef.textStyle);
          }
        }
        ChartStyleConverter._applyTextStyleOption(style, _legendView()._option.textStyle);
        if (defLegendDef != null)
        {
          if (defLegendDef.titleStyle != null)
          {
            ChartStyleConverter._applyTextStyleOption(style, defLegendDef.titleStyle);
          }
        }
        if (legendDef != null)
        {
          if (legendDef.titleStyle != null)
          {
            ChartStyleConverter._applyTextStyleOption(style, legendDef.titleStyle);
          }
        }
        ChartStyleConverter._applyTextStyleOption(style, _legendView()._option.titleStyle);
        titleStyle = style;
      }
      #endregion src
      return titleStyle;
    }

    /// <summary>
    /// Searches from most specific to broadest and stops at the first non-null overflow. Title
    /// styles are tried before text styles, and this legend's option comes before the plot area
    /// legend and the config default. Last come the plot area text style and the config text style.
    /// For example, if the option's titleStyle has no overflow but the plot area legend's
    /// titleStyle does, that value wins and no text style is consulted. When all are null,
    /// default(TextOverflow) is given as the fallback.
    /// </summary>
    public TextOverflow _textOverflow()
    {
      #region src
      var so = _legendView()._getPlotAreaView()._getDefinition();
      ILegend2 legendDef = so._plotAreaOption.legend;
      ILegend2 defLegendDef = so._getDvConfigOption().legend;
      ILegendOptions option = _legendView()._option;
      TextOverflow? overflow = null;
      if (option.titleStyle != null)
      {
        overflow = option.titleStyle.overflow;
      }
      if (overflow == null)
      {
        if (legendDef != null)
        {
          if (legendDef.titleStyle != null)
          {
            overflow = legendDef.titleStyle.overflow;
          }
        }
      }
      if (overflow == null)
      {
        if (defLegendDef != null)
        {
          if (defLegendDef.titleStyle != null)
          {
            overflow = defLegendDef.titleStyle.overflow;
          }
        }
      }
      if (overflow == null)
      {
        if (option.textStyle != null)
        {
          overflow = option.textStyle.overflow;
        }
      }
      if (overflow == null)
      {
        if (legendDef != null)
        {
          if (legendDef.textStyle != null)
          {
            overflow = legendDef.textStyle.overflow;
          }
        }
      }
      if (overflow == null)
      {
        if (defLegendDef != null)
        {
          if (defLegendDef.textStyle != null)
          {
            overflow = defLegendDef.textStyle.overflow;
          }
        }
      }
      if (overflow == null)
      {
        if (so._plotAreaOption.textStyle != null)
        {
          overflow = so._plotAreaOption.textStyle.overflow;
        }
      }
      if (overflow == null)
      {
        if (so._getDvConfigOption().textStyle != null)
        {
          overflow = so._getDvConfigOption().textStyle.overflow;
        }
      }
      return EnumHelper._toNonNullEnum<TextOverflow>(overflow, default(TextOverflow));
      #endregion src
    }

    /// <summary>
    /// Same search order as _textOverflow, but for horizontal alignment. Unlike overflow, it has no
    /// fallback, so null is returned when no source sets it and TextLabelShape receives null.
    /// </summary>
    private HAlign? GetTitleAlignment()
    {
      #region src
      var so = _legendView()._getPlotAreaView()._getDefinition();
      ILegend2 legendDef = so._plotAreaOption.legend;
      ILegend2 defLegendDef = so._getDvConfigOption().legend;
      ILegendOptions option = _legendView()._option;
      HAlign? alignment = null;
      if (option.titleStyle != null)
      {
        alignment = option.titleStyle.alignment;
      }
      if (alignment == null)
      {
        if (legendDef != null)
        {
          if (legendDef.titleStyle != null)
          {
            alignment = legendDef.titleStyle.alignment;
          }
        }
      }
      if (alignment == null)
      {
        if (defLegendDef != null)
        {
          if (defLegendDef.titleStyle != null)
          {
            alignment = defLegendDef.titleStyle.alignment;
          }
        }
      }
      if (alignment == null)
      {
        if (option.textStyle != null)
        {
          alignment = option.textStyle.alignment;
        }
      }
      if (alignment == null)
      {
        if (legendDef != null)
        {
          if (legendDef.textStyle != null)
          {
            alignment = legendDef.textStyle.alignment;
          }
        }
      }
      if (alignment == null)
      {
        if (defLegendDef != null)
        {
          if (defLegendDef.textStyle != null)
          {
            alignment = defLegendDef.textStyle.alignment;
          }
        }
      }
      if (alignment == null)
      {
        if (so._plotAreaOption.textStyle != null)
        {
          alignment = so._plotAreaOption.textStyle.alignment;
        }
      }
      if (alignment == null)
      {
        if (so._getDvConfigOption().textStyle != null)
        {
          alignment = so._getDvConfigOption().textStyle.alignment;
        }
      }
      return alignment;
      #endregion src
    }

    /// <summary>
    /// Builds the title label on first call with centre/middle placement plus the resolved text,
    /// overflow, style and alignment. Every later call returns that same instance, which shapes,
    /// measure, layout and render all share.
    /// </summary>
    public ITextView _textView()
    {
      #region src
      if (textView == null)
      {
        textView = new TextLabelShape(this, this.GetTitle(), this._textOverflow(), null, HAlign.Center, VAlign.Middle, this.GetTitleStyle(), null, this.GetTitleAlignment(), null);
      }
      #endregion src
      return textView;
    }


    protected override string GetGroupName()
    {
      return ResourceStrings.LookupString("", 63545);
    }

    private string GetTitle()
    {
      #region src
      return this._legendView()._getTitle();
      #endregion src
    }

    /// <summary>
    /// All four padding sides are passed as null to PaddingBuilder.
    /// </summary>
    protected override PaddingOption GetMargin()
    {
      #region src
      return PaddingBuilder._buildPadding(null, null, null, null);
      #endregion src
    }

    public LegendElement(ILegendView _legendView) : base(_legendView) { }

    /// <summary>
    /// When the resolved overflow equals default(TextOverflow), the given available space is
    /// replaced by a fixed square size from EmbeddedArrays before measuring. In that case the
    /// title's measured size does not depend on the space the layout offers.
    /// </summary>
    protected override IMeasureResult MeasureDefault(IChartRenderer context, ISize availableSpace)
    {
      #region src
      if (this._textOverflow() == default(TextOverflow))
      {
        availableSpace = GeometryFactory.buildSize(EmbeddedArrays.GetDouble(31), EmbeddedArrays.GetDouble(31));
      }
      return _textView()._measure(context, availableSpace);
      #endregion src
    }

    /// <summary>
    /// Lays out the cached text view in the rectangle chosen for this element; RenderContent relies
    /// on this having run first.
    /// </summary>
    protected override void OnLayoutComplete(IChartRenderer context, IRectangle mbr, IRenderContext _parentView)
    {
      #region src
      _textView()._layout(context, mbr, _parentView);
      #endregion src
    }

    /// <summary>
    /// Draws through the text view, which uses the position set during OnLayoutComplete; finalRect
    /// is not passed on.
    /// </summary>
    protected override void RenderContent(IChartRenderer context, IRectangle finalRect, IRenderContext _parentView)
    {
      #region src
      _textView()._render(context, _parentView);
      #endregion src
    }

    public string _getText()
    {
      #region src
      return this.GetTitle();
      #endregion src
    }

    /// <summary>
    /// Answers a hit only at this element's z-level; any other level returns null without asking
    /// the base class. Inside this element's rectangle, a ChartPointElement for this element is
    /// built. If the filter rejects it, null is returned and the base hit test is not tried. Points
    /// outside the rectangle, or with no rectangle, fall through to the base implementation.
    /// </summary>
    public override IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> _filter)
    {
      #region src
      if (this._zLevel != zLevel)
      {
        return null;
      }
      var absoluteRect = _getRectangle();
      if (absoluteRect != null && absoluteRect.contains(point))
      {
        IHitTestResult hitResult = new ChartPointElement(point, this, this, this.ElementKind, null);
        if (_filter != null && !_filter.predicate(hitResult))
        {
          return null;
        }
        return hitResult;
      }
      return base._hitTest(point, zLevel, _filter);
      #endregion src
    }

    /// <summary>
    /// Five interface ids, looked up from ResourceStrings, resolve to this element itself; any
    /// other id is handed to the base class.
    /// </summary>
    public override IInterfaceQueryable queryInterface(string interfaceId)
    {
      #region src
      if (interfaceId == ResourceStrings.LookupString("", 61319) ||
        interfaceId == ResourceStrings.LookupString("", 60054) ||
        interfaceId == ResourceStrings.LookupString("", 59980) ||
        interfaceId == ResourceStrings.LookupString("", 59425) ||
        interfaceId == ResourceStrings.LookupString("", 59125))
      {
        return this;
      }
      return base.queryInterface(interfaceId);
      #endregion src
    }
  }

  /// <summary>
  /// Turns a chart plot's plot definitions into legend views, using a pluggable layout strategy
  /// passed through to the view builders.
  /// </summary>
  internal class LegendViewBuilder
  {
    /// <summary>
    /// Never null after construction; a DefaultLegendViewBuilder replaces a missing argument.
    /// </summary>
    private readonly ILegendViewBuilder layoutStrategy;

    public LegendViewBuilder(ILegendViewBuilder _layoutStrategy = null) {
      #region src
      layoutStrategy = _layoutStrategy != null ? _layoutStrategy : new DefaultLegendViewBuilder();
      #endregion src
    }

    /// <summary>
    /// Data models are gathered per distinct plot definition, in the order the definitions are
    /// first seen, and concatenated. Each merge policy then gets the previous policy's output plus
    /// the definition's legend option pick policy, via Aggregate. Every merged model is initialized
    /// with the owner before any view is built, because views are created from initialized models.
    /// </summary>
    public List<ILegendView> _buildLegendViews(IChartPlot _owner)
    {
      #region src
      var orderedDataModels = new List<ILegend>();
      using (var plotDefinitionEnumerator = this.CollectPlotDefinitions(_owner).GetEnumerator())
      while (plotDefinitionEnumerator.MoveNext())
      {
        {
          var plotDefinition = plotDefinitionEnumerator.Current;
          var dataModels = this.BuildDataModels(plotDefinition);
          // BuildDataModels returns null rather than an empty list when a definition yields no
          // models.
          if (dataModels != null)
          {
        ArrayExtensions.Append(orderedDataModels, ArrayExtensions.toArray(dataModels));
          }
        }
      }
      var orderedMergedLegendDataModels = LegendMergePolicyPlugin._defaultBuildInLegendMergePolicies()._legendMergePolicies(orderedDataModels, new List<IPlugin>(), null)
        .Aggregate(orderedDataModels, (mergedModels, mergePolicy) => mergePolicy._merge(mergedModels, _owner._getDefinition()._getLegendOptionPickPolicy()));
      // Plugin settings are read once and shared by every view built below.
      var plugins = _owner._getDefinition()._plotAreaOption.plugins;
      var pluginCollection = _owner._getDefinition()._pluginCollection;
      foreach (var legendModel in orderedMergedLegendDataModels)
      {
        legendModel.Init(_owner);
      }
      var legendViews = new List<ILegendView>();
      using (var legendModelEnumerator = orderedMergedLegendDataModels.GetEnumerator())
      while (legendModelEnumerator.MoveNext())
      {
        {
          var legendModel = legendModelEnumerator.Current;
          ILegendView legendView = LegendViewBuilders._defaultBuildInLegendViewBuilders()._legendView(_owner, legendModel, this.layoutStrategy, plugins, pluginCollection);
          // The view builder may return null for a model; such models get no view.
          if (legendView != null)
          {
        ArrayExtensions.Append(legendViews, legendView);
          }
        }
      }
      var zUnsorted = legendViews;
      return zUnsorted.Where(elem => elem != null).ToList();
      #endregion src
    }

    /// <summary>
    /// Asks each encoding definition (colour, size, shape, background colour, lightness) to create
    /// a data model, in that fixed order. Missing definitions and null models are skipped. An
    /// overlay model, if any, is appended, and the whole list is then sorted with
    /// LegendItemComparer. For example, colour and shape models plus an overlay give three models,
    /// whose final order is set by the comparer, not by the order above.
    /// </summary>
    protected List<ILegend> BuildDataModels(IPlotDefinition _group)
    {
      #region src
      var dataModels = new List<ILegend>();
      var self = _group._getEncodingsDefinition();
      ILegend dataModel;
      foreach (var encodingField in new List<ILegendDefinition2> { self._getColorEncodingDefinition(), self._getSizeEncodingDefinition(), self._getShapeEncodingDefinition(),
        self._getBackgroundColorEncodingDefinition(), self._getLightnessEncodingDefinition() }.Where(elem => elem != null))
      {
        var dataModel1 = encodingField._createDataModel();
        if (dataModel1 != null)
        {
          ArrayExtensions.Append(dataModels, dataModel1);
        }
      }
      dataModel = OverlayLegendDataModelBuilders._defaultBuildInOverlayLegendDataModelBuilders()._overlayLegendDataModel(_group, null, _group._pluginCollection);
      if (dataModel != null)
      {
        ArrayExtensions.Append(dataModels, dataModel);
      }
      if (dataModels.Count > 0)
      {
        var comparer = new LegendItemComparer();
        var zUnSorted = dataModels;
        ArrayExtensions.SortWith(zUnSorted, new Comparison<ILegend>((left, right) => comparer.compare(left, right)));
        return zUnSorted;
      }
      return null;
      #endregion src
    }

    /// <summary>
    /// Keeps the first occurrence of each plot definition in plot-view order. Views whose
    /// definitions are d1, d2, d1 give [d1, d2], so a definition shared by several views produces
    /// its legend models only once.
    /// </summary>
    private List<IPlotDefinition> CollectPlotDefinitions(IChartPlot so)
    {
      #region src
      var plotDefinitions = new List<IPlotDefinition>();
      foreach (var plotView in so._getPlotViews())
      {
        var plotDefinition = plotView._getPlotDefinition();
        if (ArrayExtensions.indexOf(plotDefinitions, plotDefinition) == -1)
        {
          ArrayExtensions.Append(plotDefinitions, plotDefinition);
        }
      }
      return plotDefinitions;
      #endregion src
    }
  }

  /// <summary>
  /// Base for legend parts bound to a legend view, sharing its label style and icon colour rules.
  /// </summary>
  internal abstract class LegendStyleBase : BoundedChartItem<ILegendView>
  {
    public LegendStyleBase(ILegendView _legendView) : base(_legendView) { }

    public ILegendView _getLegendView()
    {
      #region src
      return this._owner;
      #endregion src
    }

    /// <summary>
    /// Builds a new style on every call; nothing is cached. The cascade matches GetTitleStyle up to
    /// this legend's own text style, with no title-style layer: config text style, plot area text
    /// style, default legend text style, plot area legend text style, then this legend's text
    /// style.
    /// </summary>
    protected IStyle2 BuildLabelStyle()
    {
      #region src
      var style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
      ChartStyleConverter._applyTextStyleOption(style, _getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().textStyle);
      ChartStyleConverter._applyTextStyleOption(style, _getLegendView()._getPlotAreaView()._getDefinition()._plotAreaOption.textStyle);
      var defLegendDef = _getLegendView()._getPlotAreaView()._getDefinition()._getDvConfigOption().legend;
      if (defLegendDef != null)
      {
        if (defLegendDef.textStyle != null)
        {
          ChartStyleConverter._applyTextStyleOption(style, defLegendDef.textStyle);
        }
      }
      var legendDef = _getLegendView()._getPlotAreaView()._getDefinition()._plotAreaOption.legend;
      if (legendDef != null)
      {
        if (legendDef.textStyle != null)
        {
          ChartStyleConverter._applyTextStyleOption(style, legendDef.textStyle);
        }
      }
      ChartStyleConverter._applyTextStyleOption(style, _getLegendView()._option.textStyle);
      return style;
      #endregion src
    }

    /// <summary>
    /// Returns the legend view's icon colour when it is not null, otherwise ChartColor's default
    /// style colour, so callers never get null from this method.
    /// </summary>
    protected IColor GetIconColor()
    {
      #region src
      if (this._getLegendView()._iconColor() != null)
      {
        var iconColor = this._getLegendView()._iconColor();
        if (iconColor != null)
        {
          return iconColor;
        }
      }
      return ChartColor._defaultStyleColor();
      #endregion src
    }
  }
}
