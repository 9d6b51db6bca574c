/*
 * Provides the shared behaviour of one data point in a chart plot: it wraps an aggregated data
 * model and builds, on first request, that point's styles, data label, tooltip text and style,
 * adorner locations, colour builder and id from the definitions of its owning plot view. It keeps
 * the point's selection, hover, legend and visibility state, answers queryInterface for several
 * point roles, and applies conditional-formatting rule actions through dotted property paths.
 * Subclasses supply the shape, plot view, colour builder, adorner locations and the evaluation
 * contexts; until a context is supplied, label and tooltip text stay null. The constructor already
 * reaches the abstract _getPlotView, so a subclass override must work before that subclass's own
 * constructor body has run.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// T0 is the parent view handed to the base element, T1 the aggregated data model behind the
  /// point, and T2 the builder that computes the point colour.
  /// </summary>
  internal abstract class PointViewBase2<T0, T1, T2> : ChartElementBase2<T0>, IView, IInterfaceQueryable, IPointView2, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IPointModel, IShapesContainer, ITooltipModel, IRelatedTooltipProvider where T0 : IView where T1 : IAggregatableItem where T2 : IPointStyleBuilder
  {
    /// <summary>
    /// Filled by _getAdornerLocations on first use and set back to null by ResetAdornerLocations,
    /// so the next request rebuilds it.
    /// </summary>
    private List<IPoint2> adornerLocations;
    /// <summary>
    /// Computed once by Id from the plot view id plus CreateIdSuffix, or overwritten by cloneId.
    /// </summary>
    private string id;
    private T2 colorBuilder;
    /// <summary>
    /// The three merged options below are cached by their _get methods once built, and nothing in
    /// this class clears them.
    /// </summary>
    private IMarkerStyle dataPointStyleOption;
    private SelectionStyleOption selectedStyleOption;
    private SelectionStyleOption unselectedStyleOption;
    private ILabelTemplate textOption;
    /// <summary>
    /// Null when the plot definition has no point layout list; layout and overlay rendering then
    /// skip the point labels.
    /// </summary>
    private readonly PointLabelsView pointLabelsView;
    private bool isSelected;
    private bool isHover;
    private IColor legendColor;
    private string legendShape;
    private double? legendSize;
    private IColor legendBackgroundColor;
    private ILabelView dataLabelView;
    /// <summary>
    /// These three are created by the style, selectedStyle and unselectedStyle properties, but the
    /// _internal methods hand them out only after _isChanged reports true.
    /// </summary>
    private DataPointStyleBuilder internalStyle;
    private SelectionStyleOption2 internalSelectedStyle;
    private SelectionStyleOption2 internalUnselectedStyle;
    private ITextContent dataLabelContent;
    private IIndexer modelProxy;
    private IHtmlProvider tooltipHtmlBuilder;
    private double? legendLightness;
    /// <summary>
    /// Set by the legend; _isFiltered falls back to it when the model itself is not marked
    /// filtered.
    /// </summary>
    private bool legendFiltered;
    protected readonly T1 model;
    private IStyle2 externalStyle;
    private double scale;
    /// <summary>
    /// Start as empty lists, but ResetLayoutData sets both to null at every layout, so they stay
    /// null unless a subclass refills them.
    /// </summary>
    protected List<double> xs;
    protected List<double> ys;
    protected TooltipOption tooltipOptionCache;
    private bool floated;
    /// <summary>
    /// Starts true; _isVisible also requires it, so setting it false hides an otherwise visible
    /// point.
    /// </summary>
    private bool animationVisible;
    protected abstract T2 CreateColorBuilder();
    protected abstract List<IPoint2> CreateAdornerLocations();
    public abstract IShape _shape();
    /// <summary>
    /// Because CreatePointLabelsView runs here, it reaches _getPlotDefinition and the abstract
    /// _getPlotView before any derived constructor body, and derived fields are still at their
    /// defaults at that moment.
    /// </summary>
    public PointViewBase2(T0 a, T1 b) : base(a)
    {
      _animationVisible = true;
      _scale = 1.0;
      _externalStyle = null;
      _floated = false;
      xs = new List<double>();
      ys = new List<double>();
      model = b;
      legendLightness = default(double?);
      legendFiltered = false;
      pointLabelsView = CreatePointLabelsView();
      colorBuilder = default(T2);
    }
    /// <summary>
    /// Creates the builder on first call and returns the same instance afterwards; _getPointColor
    /// goes through here.
    /// </summary>
    protected T2 GetColorBuilder()
    {
      if ((colorBuilder == null ? 0 : 1) == 0)
        colorBuilder = CreateColorBuilder();
      return colorBuilder;
    }
    /// <summary>
    /// Reports whether the plot area that holds this point's plot currently has any selection.
    /// </summary>
    protected bool HasPlotSelection()
    {
      return _getPlotView()._getLayoutView()._getPlotAreaView()._hasSelection();
    }
    public abstract IPlotView _getPlotView();
    public bool _getLegendFiltered()
    {
      return legendFiltered;
    }
    /// <summary>
    /// Raises OnLegendFilteredChanged only when the value really changes, so setting the same value
    /// twice does nothing.
    /// </summary>
    public void _setLegendFiltered(bool a)
    {
      if (legendFiltered != a)
      {
        legendFiltered = a;
        OnLegendFilteredChanged(a);
      }
    }
    protected virtual void OnLegendFilteredChanged(bool a)
    {
    }
    public abstract IChartElement3 parent { get; }
    protected virtual void ResetAdornerLocations()
    {
      adornerLocations = null;
    }
    public IPlotDefinition _getPlotDefinition()
    {
      return _getPlotView()._getPlotDefinition();
    }
    protected IDataLabelDefinition GetDataLabelDefinition()
    {
      return _getPlotView()._getDataLabelDefinitionForPointView();
    }
    protected ILabelTemplate GetDataLabelOption()
    {
      IDataLabelDefinition a = GetDataLabelDefinition();
      return a != null ? a._getDataLabelOption() : null;
    }
    /// <summary>
    /// The base suffix is computed from the empty string alone and uses no point data.
    /// </summary>
    protected virtual string CreateIdSuffix()
    {
      return HashHelper._hashCode("");
    }
    /// <summary>
    /// Wraps a location as a point hit-test result, passing this view both as the element and as
    /// its owner.
    /// </summary>
    protected IHitTestResult CreatePointView(IPoint2 a, object b = null)
    {
      return new ChartPointElement(a, this, this, ElementType.Point, b);
    }
    public IStyle2 _externalStyle
    {
      get
      {
        return externalStyle;
      }
      set
      {
        externalStyle = value;
      }
    }
    public double _scale
    {
      get
      {
        return scale;
      }
      set
      {
        scale = value;
      }
    }
    public virtual List<double> _getXs()
    {
      return xs;
    }
    public void _setXs(List<double> a)
    {
      xs = a;
    }
    public virtual List<double> _getYs()
    {
      return ys;
    }
    public void _setYs(List<double> a)
    {
      ys = a;
    }
    public bool _floated
    {
      get
      {
        return floated;
      }
      set
      {
        floated = value;
      }
    }
    /// <summary>
    /// Both hooks are empty and non-virtual, so changing hover or selection only updates the flag
    /// here.
    /// </summary>
    protected void OnHoverChanged()
    {
    }
    protected void OnSelectedChanged()
    {
    }
    /// <summary>
    /// Calling Id on the other view makes it compute its own id first if it had none, so both views
    /// end up with the same string.
    /// </summary>
    public void cloneId(IPointView2 a)
    {
      id = a.Id();
    }
    /// <summary>
    /// Stays null until queryInterface is asked for "IValueChartItem", which creates the provider.
    /// </summary>
    public IIndexer _modelProxy()
    {
      return modelProxy;
    }
    public virtual AttachmentAgentRegistry _getAttachmentAgentManager()
    {
      return null;
    }
    /// <summary>
    /// A null result is not cached, so a point without a label runs CreateDataLabel again on every
    /// call.
    /// </summary>
    public ITextContent _dataLabel()
    {
      if ((dataLabelContent == null ? 0 : 1) == 0)
        dataLabelContent = CreateDataLabel();
      return dataLabelContent;
    }
    /// <summary>
    /// The label is built from the plot's text encodings: a template comes from the text option or
    /// from the fields, the subclass context evaluates it with the plot's plugins, and _toLines
    /// splits the result into lines with template tokens reduced to their values. The result is
    /// null when there is no template, no context, or no lines.
    /// </summary>
    protected ITextContent CreateDataLabel()
    {
      List<IAliasedFieldDefinition> a = _getPlotDefinition()._getEncodingsDefinition()._textEncodingDefinitions;
      string b = BuildLabelText(a);
      if (b == null || (b == ""))
        return null;
      IEvaluationContext c = CreateLabelEvaluationContext(a);
      if (c != null)
      {
        TemplateSyntaxEngine o = TemplateSyntaxEngine._defaultSyntaxEngine();
        ITemplateExpression d = o.parse(b);
        List<IPlugin> e = _getPlotDefinition()._plotConfigOption.plugins;
        PluginRegistry f = _getPlotDefinition()._pluginCollection;
        string g = o.evaluate(d, c, e, f);
        List<string> h = _toLines(g);
        if (h != null && h.Count > 0)
          return new PointLabel(h, this);
      }
      return null;
    }
    protected virtual IEvaluationContext CreateLabelEvaluationContext(List<IAliasedFieldDefinition> a)
    {
      return null;
    }
    /// <summary>
    /// Returns null when the encoding list is null or empty, even if the text option holds a
    /// template; with at least one field, an option template wins over the one built from the
    /// fields.
    /// </summary>
    protected string BuildLabelText(List<IAliasedFieldDefinition> a)
    {
      if (a != null)
      {
        string b = GetTemplateFromOption();
        if (a.Count > 0)
          return b != null ? b : BuildLabelTemplateText(a);
      }
      return null;
    }
    /// <summary>
    /// Gives the text option's template, or null when either the option or its template is missing.
    /// </summary>
    protected string GetTemplateFromOption()
    {
      ILabelTemplate a = _getTextOption();
      return a != null ? a.template != null ? a.template : null : null;
    }
    /// <summary>
    /// The field sections are joined with no separator between them.
    /// </summary>
    protected virtual string BuildLabelTemplateText(List<IAliasedFieldDefinition> a)
    {
      return ArrayExtensions.Join(BuildTemplateValues(a), "");
    }
    /// <summary>
    /// Adds one template section per distinct display name, where the alias wins over the field
    /// name when it is not null; names already in b are skipped and each new name is appended to b,
    /// so a list passed in by the caller is extended. Example: an alias "Sales" on field "s1"
    /// followed by a field named "Sales" with no alias gives one section.
    /// </summary>
    protected List<string> BuildTemplateValues(List<IAliasedFieldDefinition> a, List<string> b = null, bool c = false)
    {
      List<string> d = new List<string>();
      if ((b == null ? 0 : 1) == 0)
        b = new List<string>();
      foreach (IAliasedFieldDefinition f in a)
      {
        NameMatcher g = new NameMatcher();
        string h = f._getAlias();
        string i = f._getFieldDefinition()._getFieldName();
        g.Name = (h == null ? 0 : 1) != 0 ? h : i;
        if (!ArrayExtensions.AnyMatches(b, new Func<string, bool>(g.MatchesName)))
        {
          string j = f._getFieldDefinition()._format;
          ArrayExtensions.Append(d, new[] { PathTemplates.getTemplateValueSection(g.Name, j, c) });
          ArrayExtensions.Append(b, new[] { g.Name });
        }
      }
      return d;
    }
    /// <summary>
    /// Acts as getter and setter at once: a non-null argument replaces the stored view, and null
    /// leaves it as it is.
    /// </summary>
    public ILabelView _dataLabelView(ILabelView a = null)
    {
      if (a != null)
        dataLabelView = a;
      return dataLabelView;
    }
    /// <summary>
    /// Returns null while the point's own style builder is absent or unchanged, so callers such as
    /// _getStyleSymbolSize move on to the plot-level style.
    /// </summary>
    public IMarkerStyle _internalStyle()
    {
      if (internalStyle != null && internalStyle._isChanged())
        return internalStyle;
      return null;
    }
    public SelectionStyleOption _internalSelectedStyle()
    {
      if (internalSelectedStyle != null && internalSelectedStyle._isChanged())
        return internalSelectedStyle;
      return null;
    }
    public SelectionStyleOption _internalUnselectedStyle()
    {
      if (internalUnselectedStyle != null && internalUnselectedStyle._isChanged())
        return internalUnselectedStyle;
      return null;
    }
    protected virtual void ApplyExternalStyle(IStyle2 a)
    {
      StyleBuilder._applyAllStyle(a, _externalStyle);
    }
    /// <summary>
    /// Text and style are rebuilt on every call, and the style is built even when the text is empty
    /// and the result turns out null.
    /// </summary>
    public ITextContents _tooltipContent()
    {
      string a = BuildTooltipText();
      IStyle2 b = BuildTooltipStyle();
      if (a != null && a.Length > 0)
        return new TooltipContent(a, b);
      return null;
    }
    /// <summary>
    /// Follows the same steps as CreateDataLabel, using the tooltip encodings and returning the
    /// evaluated string without splitting it into lines.
    /// </summary>
    protected string BuildTooltipText()
    {
      List<IAliasedFieldDefinition> a = _getPlotDefinition()._getEncodingsDefinition()._tooltipEncodingDefinitions;
      string b = BuildTooltipTemplate(a);
      if (b == null || (b == ""))
        return null;
      IEvaluationContext c = CreateTooltipEvaluationContext(a);
      if (c != null)
      {
        TemplateSyntaxEngine j = TemplateSyntaxEngine._defaultSyntaxEngine();
        ITemplateExpression d = j.parse(b);
        List<IPlugin> e = _getPlotDefinition()._plotConfigOption.plugins;
        PluginRegistry f = _getPlotDefinition()._pluginCollection;
        return j.evaluate(d, c, e, f);
      }
      return null;
    }
    protected virtual IEvaluationContext CreateTooltipEvaluationContext(List<IAliasedFieldDefinition> a)
    {
      return null;
    }
    /// <summary>
    /// The same rules as BuildLabelText apply: no fields gives null, and a template from the option
    /// takes precedence over the field-built one.
    /// </summary>
    protected string BuildTooltipTemplate(List<IAliasedFieldDefinition> a)
    {
      if (a != null)
      {
        string b = GetTooltipTemplate();
        if (a.Count > 0)
          return b != null ? b : BuildTooltipTemplateText(a);
      }
      return null;
    }
    /// <summary>
    /// A non-empty scope on the tooltip option makes this return null even when a template is set,
    /// so BuildTooltipTemplate falls back to the text built from the fields.
    /// </summary>
    protected virtual string GetTooltipTemplate()
    {
      TooltipOption a = _getTooltipOption();
      if (a != null)
      {
        if (a.scope != null && a.scope != "" && a.scope != "")
          return null;
        if (a.template != null)
          return a.template;
      }
      return null;
    }
    protected virtual string BuildTooltipTemplateText(List<IAliasedFieldDefinition> a)
    {
      // Passes true as the flag for every section, which the label path leaves false.
      return ArrayExtensions.Join(BuildTemplateValues(a, null, true), "");
    }
    /// <summary>
    /// Starts from a copy of the default text style and applies, in order, the chart-level fill,
    /// line and text styles, the tooltip fill and line styles, the plot text style and finally the
    /// tooltip text style. _getTooltipOption guarantees its style and textStyle are not null here.
    /// </summary>
    protected IStyle2 BuildTooltipStyle()
    {
      IStyle2 b = StyleCloner._styleCloneMaker._cloneOf(ChartDefaults._defaultTextStyle());
      IChartConfig a = _getPlotDefinition()._getDvConfigOption();
      ChartStyleConverter._applyFillStyleFromStyleOption(b, a.style);
      ChartStyleConverter._applyLineStyleFromStyleOption(b, a.style);
      ChartStyleConverter._applyTextStyleOption(b, a.textStyle);
      ChartStyleConverter._applyFillStyleFromStyleOption(b, _getTooltipOption().style);
      ChartStyleConverter._applyLineStyleFromStyleOption(b, _getTooltipOption().style);
      ChartStyleConverter._applyTextStyleOption(b, _getPlotDefinition()._plotConfigOption.textStyle);
      ChartStyleConverter._applyTextStyleOption(b, _getTooltipOption().textStyle);
      return b;
    }
    public bool contains(IPoint2 a)
    {
      return _contains(a.x, a.y);
    }
    /// <summary>
    /// Runs from the constructor and is the only place pointLabelsView is assigned.
    /// </summary>
    private PointLabelsView CreatePointLabelsView()
    {
      ILayoutDefinition a = _getPlotDefinition()._pointLayoutListDefinition;
      return a != null ? new PointLabelsView(this, a) : null;
    }
    protected virtual IRectangle CreateLayoutOptions()
    {
      return null;
    }
    public IPlotLayoutView _pointLayoutListView()
    {
      return pointLabelsView;
    }
    /// <summary>
    /// The base reset only drops the coordinate lists; overrides can clear their own layout data.
    /// </summary>
    protected virtual void ResetLayoutData(IChartRenderer a, IRenderContext b)
    {
      xs = null;
      ys = null;
    }
    protected override void RenderOverlay(IChartRenderer a, IRenderContext b)
    {
      if (pointLabelsView != null)
        pointLabelsView._render(a, b);
    }
    public virtual ILabelView _createDataLabelView(DataLabelModel a)
    {
      return null;
    }
    /// <summary>
    /// Reading this property creates a builder seeded from the plot's style option, which
    /// _internalStyle reports only once it has changed.
    /// </summary>
    public IMarkerStyle style
    {
      get
      {
        if ((internalStyle == null ? 0 : 1) == 0)
          internalStyle = CreateStyleOption();
        return internalStyle;
      }
    }
    protected virtual DataPointStyleBuilder CreateStyleOption()
    {
      return new DataPointStyleBuilder(_getPlotDefinition()._plotConfigOption.style);
    }
    public SelectionStyleOption selectedStyle
    {
      get
      {
        if ((internalSelectedStyle == null ? 0 : 1) == 0)
        {
          SelectionStyleOption2 a;
          // Seeds the point's selected style from the chart-level option and merges the plot's
          // selected style into it; the unselected style below is built the same way.
          StyleOptionMerger._mergeToInternalSelectionStyleOption(a = new SelectionStyleOption2(_getPlotDefinition()._getDvConfigOption().selectedStyle), _getPlotDefinition()._plotConfigOption.selectedStyle);
          internalSelectedStyle = a;
        }
        return internalSelectedStyle;
      }
    }
    public SelectionStyleOption unselectedStyle
    {
      get
      {
        if ((internalUnselectedStyle == null ? 0 : 1) == 0)
        {
          SelectionStyleOption2 a;
          StyleOptionMerger._mergeToInternalSelectionStyleOption(a = new SelectionStyleOption2(_getPlotDefinition()._getDvConfigOption().unselectedStyle), _getPlotDefinition()._plotConfigOption.unselectedStyle);
          internalUnselectedStyle = a;
        }
        return internalUnselectedStyle;
      }
    }
    public ILabelTemplate text
    {
      get
      {
        return _getTextOption();
      }
    }
    public TooltipOption tooltip
    {
      get
      {
        return _getTooltipOption();
      }
    }
    public List<IShape> shapes
    {
      get
      {
        return new List<IShape>() {_shape()};
      }
    }
    /// <summary>
    /// Returns this view for seven point-role names. "ICategoryChartItem" yields a tooltip HTML
    /// builder created on first request, or null with no model and no call to the base;
    /// "IValueChartItem" yields a path value provider created on first request. Every other name
    /// goes to the base.
    /// </summary>
    public override IInterfaceQueryable queryInterface(string a)
    {
      if (a == "ISeriesPoint" || (a == "IDataPoint" || (a == "IMapPoint" || (a == "ICaseChartItem" || (a == "ILineSymbol" || (a == "IBarPoint" || a == "IPlotMarkerItem"))))))
        return this;
      if (a == "ICategoryChartItem")
      {
        if (model != null)
        {
          if (tooltipHtmlBuilder == null)
          {
            tooltipHtmlBuilder = new TooltipHtmlBuilder(this);
          }
          return tooltipHtmlBuilder;
        }
        return null;
      }
      if (a == "IValueChartItem")
      {
        if (modelProxy == null)
        {
          modelProxy = new PathValueProvider(this);
        }
        return modelProxy;
      }
      return base.queryInterface(a);
    }
    /// <summary>
    /// Works on a cached clone of the data-label option, filling in missing style, format and text
    /// style, so later edits such as rule actions do not change the shared definition.
    /// </summary>
    public virtual ILabelTemplate _getTextOption()
    {
      if ((textOption == null ? 0 : 1) == 0)
      {
        ILabelTemplate a = GetDataLabelDefinition()._cloneOfDataLabelOption();
        if (a.style == null)
          a.style = new StrictCloneableOption();
        if (a.format == null)
          a.format = new NamedValueOption();
        if (a.textStyle == null)
          a.textStyle = new TextStyleOption2();
        textOption = a;
      }
      return textOption;
    }
    /// <summary>
    /// Clones the plot view's tooltip option, or creates a fresh one when the plot gives none, then
    /// guarantees style and textStyle are set; the result is cached.
    /// </summary>
    public virtual TooltipOption _getTooltipOption()
    {
      if ((tooltipOptionCache == null ? 0 : 1) == 0)
      {
        TooltipOption a = _getPlotView()._dataPointTooltipOption();
        if (a != null)
          tooltipOptionCache = TooltipOptionCloner._plotConfigTooltipOptionCloneMarker._cloneOf(a);
        else
          tooltipOptionCache = new TooltipOption2();
        if (tooltipOptionCache.style == null)
          tooltipOptionCache.style = new StrictCloneableOption();
        if (tooltipOptionCache.textStyle == null)
          tooltipOptionCache.textStyle = new TextStyleOption2();
      }
      return tooltipOptionCache;
    }
    /// <summary>
    /// Order matters: layout data is reset first, then the label rectangle is asked for, and point
    /// labels are laid out only when both the labels view and the rectangle exist.
    /// </summary>
    public void _layout(IChartRenderer a, IRenderContext b)
    {
      this.ResetLayoutData(a, b);
      IRectangle c = CreateLayoutOptions();
      if (pointLabelsView != null && c != null)
        pointLabelsView._layout(a, c, b);
    }
    /// <summary>
    /// A model marked filtered makes the point filtered; otherwise, or with no model, the legend
    /// flag decides.
    /// </summary>
    public virtual bool _isFiltered()
    {
      return model == null || (model._filtered ? 1 : 0) == 0 ? _getLegendFiltered() : true;
    }
    public bool _isEmptyModel()
    {
      return model == null;
    }
    public ChartValue _getAggregateValue(IDataField a, Aggregate? b)
    {
      // Null when there is no model or no aggregate is given.
      return !(model != null) || !b.HasValue ? null : model._getAggregateValue(a, b.Value);
    }
    public IDataSlice _getDataSlices()
    {
      return model == null ? null : model._dataSlices;
    }
    public double _getDataIndex()
    {
      // Returns -1 when the point has no model.
      return model != null ? model._dataIndex : -1.0;
    }
    public bool _isHover()
    {
      return isHover;
    }
    /// <summary>
    /// Changes the flag and calls the hook only when the value differs.
    /// </summary>
    public void _updateHover(bool a)
    {
      if (isHover != a)
      {
        isHover = a;
        OnHoverChanged();
      }
    }
    public virtual List<IPoint2> _getAdornerLocations()
    {
      if ((adornerLocations == null ? 0 : 1) == 0)
        adornerLocations = CreateAdornerLocations();
      return adornerLocations;
    }
    public bool _isSelected()
    {
      return isSelected;
    }
    public void _updateSelected(bool a)
    {
      if (isSelected != a)
      {
        isSelected = a;
        OnSelectedChanged();
      }
    }
    public string Id()
    {
      // Built once and kept, so a later change to the plot view id is not picked up.
      if ((id == null ? 0 : 1) == 0)
        id = _getPlotView().Id() + CreateIdSuffix();
      return id;
    }
    public void _applyConditionFormattingRule(IConditionalFormattingRule a)
    {
      a._evaluate(this);
    }
    public virtual void _afterApplyConditionFormattingRules()
    {
    }
    /// <summary>
    /// A single segment is handled by SetRuleActionValue. For longer paths the first segment picks
    /// an option object, the middle segments are walked, and the last one is set as a property.
    /// Example: "style.symbolSize" sets symbolSize on the style builder with no walking. With
    /// "text.textStyle.color", a text option that is itself a rule-action setter receives
    /// "textStyle.color"; otherwise textStyle is read and its color set. A null or empty path, an
    /// unknown first segment or a null step leaves everything unchanged.
    /// </summary>
    public void _setRuleActionPropertyValue(string a, object b)
    {
      if (HashHelper._isNullOrEmptyString(a))
        return;
      List<string> c = PathTemplates.slicePathArray(a);
      if (c.Count == 1)
      {
        string d = ArrayExtensions.Get(c, 0);
        SetRuleActionValue(d, b);
        return;
      }
      object e = GetRuleActionValue(ArrayExtensions.Get(c, 0));
      List<string> f = ArrayExtensions.slice(c, 1);
      for (int g = 0; g < f.Count - 1; g += 1)
      {
        string h = ArrayExtensions.Get(f, g);
        if (e is IRuleActionSetter)
        {
          (e as IRuleActionSetter)._setRuleActionPropertyValue(ArrayExtensions.Join(f, "."), b);
          return;
        }
        e = ValuePathResolver._getValueFromPath(e, h);
        if ((e == null ? 0 : 1) == 0)
          return;
      }
      if (e != null)
        HashHelper._setPropertyValue(e, ArrayExtensions.Get(f, f.Count - 1), b);
    }
    /// <summary>
    /// Only three names are acted on and any other name is ignored; a null value clears
    /// additionalKind, while other values are converted to text.
    /// </summary>
    protected virtual void SetRuleActionValue(string a, object b)
    {
      if (a == "additionalKind")
        additionalKind = b != null ? HashHelper._anyObjectToString(b) : null;
      else if (a == "selected")
        selected = HashHelper._anyObjectToBoolean(b);
      else if (a == "hover")
        hover = HashHelper._anyObjectToBoolean(b);
    }
    /// <summary>
    /// Reading these properties may create the cached option objects, so a rule action on one of
    /// them creates it.
    /// </summary>
    protected object GetRuleActionValue(string a)
    {
      if (a == "style")
        return style;
      if (a == "selectedStyle")
        return selectedStyle;
      if (a == "unselectedStyle")
        return unselectedStyle;
      if (a == "text")
        return text;
      if (a == "tooltip")
        return tooltip;
      if (a == "dataLabel")
        return dataLabel;
      return null;
    }
    /// <summary>
    /// Gives the colour assigned by the legend, not the colour from the colour builder.
    /// </summary>
    public IColor color
    {
      get
      {
        return legendColor;
      }
    }
    public IColor _getLegendColor()
    {
      return legendColor;
    }
    public void _setLegendColor(IColor a)
    {
      legendColor = a;
    }
    public string _getLegendShape()
    {
      return legendShape;
    }
    public void _setLegendShape(string a)
    {
      legendShape = a;
    }
    public double? _getLegendSize()
    {
      return legendSize;
    }
    public void _setLegendSize(double? a)
    {
      legendSize = a;
    }
    public IColor _getLegendBackgroundColor()
    {
      return legendBackgroundColor;
    }
    public void _setLegendBackgroundColor(IColor a)
    {
      legendBackgroundColor = a;
    }
    public double? _getLegendLightness()
    {
      return legendLightness;
    }
    public void _setLegendLightness(double? a)
    {
      legendLightness = a;
    }
    public virtual IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
    {
      return null;
    }
    /// <summary>
    /// Looks first at the point's changed style, then at the plot's style, and falls back to 15.
    /// </summary>
    public virtual double _getStyleSymbolSize()
    {
      IMarkerStyle a = _internalStyle();
      if (a != null && a.symbolSize.HasValue)
        return a.symbolSize.Value;
      a = _getPlotDefinition()._plotConfigOption.style;
      if (a != null && a.symbolSize.HasValue)
        return a.symbolSize.Value;
      return 15;
    }
    /// <summary>
    /// Same order as the size lookup, with empty strings skipped; null when neither style names a
    /// shape.
    /// </summary>
    public virtual string _getStyleSymbolShape()
    {
      IMarkerStyle a = _internalStyle();
      if (a != null && a.symbolShape != null && a.symbolShape != "")
        return a.symbolShape;
      a = _getPlotDefinition()._plotConfigOption.style;
      if (a != null && a.symbolShape != null && a.symbolShape != "")
        return a.symbolShape;
      return null;
    }
    public IMarkerStyle _getDataPointStyleOption()
    {
      // A null result is not cached, so the merge is tried again on the next call.
      return (dataPointStyleOption == null ? 0 : 1) == 0 ? dataPointStyleOption = CreateDataPointStyleOption() : dataPointStyleOption;
    }
    /// <summary>
    /// Merges the plot view option first and the point's own changed style second into a new
    /// object, and returns null only when both are missing.
    /// </summary>
    protected virtual IMarkerStyle CreateDataPointStyleOption()
    {
      IMarkerStyle a = _getPlotView()._getDataPointStyleOption();
      IMarkerStyle b = _internalStyle();
      if ((a == null ? 0 : 1) == 0 && (b == null ? 0 : 1) == 0)
        return null;
      OptionsCloner c;
      StyleOptionMerger._mergeDataPointStyleOption(c = new OptionsCloner(), a);
      StyleOptionMerger._mergeDataPointStyleOption(c, b);
      return c;
    }
    public SelectionStyleOption _getSelectedStyleOption()
    {
      return (selectedStyleOption == null ? 0 : 1) == 0 ? selectedStyleOption = CreateSelectedStyleOption() : selectedStyleOption;
    }
    /// <summary>
    /// Built like CreateDataPointStyleOption, from the plot's and the point's selection styles.
    /// </summary>
    protected SelectionStyleOption CreateSelectedStyleOption()
    {
      SelectionStyleOption a = _getPlotView()._getSelectedStyleOption();
      SelectionStyleOption b = _internalSelectedStyle();
      if ((a == null ? 0 : 1) == 0 && (b == null ? 0 : 1) == 0)
        return null;
      AdornersOptions c;
      StyleOptionMerger._mergeSelectionStyleOption(c = new AdornersOptions(), a);
      StyleOptionMerger._mergeSelectionStyleOption(c, b);
      return c;
    }
    public SelectionStyleOption _getUnselectedStyleOption()
    {
      return (unselectedStyleOption == null ? 0 : 1) == 0 ? unselectedStyleOption = CreateUnselectedStyleOption() : unselectedStyleOption;
    }
    protected SelectionStyleOption CreateUnselectedStyleOption()
    {
      SelectionStyleOption a = _getPlotView()._getUnselectedStyleOption();
      SelectionStyleOption b = _internalUnselectedStyle();
      if ((a == null ? 0 : 1) == 0 && (b == null ? 0 : 1) == 0)
        return null;
      AdornersOptions c;
      StyleOptionMerger._mergeSelectionStyleOption(c = new AdornersOptions(), a);
      StyleOptionMerger._mergeSelectionStyleOption(c, b);
      return c;
    }
    public IColor _getPointColor()
    {
      return GetColorBuilder()._buildColor(this);
    }
    /// <summary>
    /// Splits the text on newlines and replaces each line by the concatenated values of its
    /// template tokens; a null input gives an empty list.
    /// </summary>
    public List<string> _toLines(string a)
    {
      List<string> b = new List<string>();
      if (a != null)
      {
        b = StringUtil.split(a, "\n");
        for (int c = 0; c < b.Count; c += 1)
        {
          List<IKeyValuePair> k = TemplateToken._parse(ArrayExtensions.Get(b, c));
          string d = "";
          foreach (IKeyValuePair f in k)
          {
            d += f.value;
          }
          ArrayExtensions.Set(b, c, d);
        }
      }
      return b;
    }
    /// <summary>
    /// Returns this view only when the coordinates fall inside it and a tooltip can be built, which
    /// means the tooltip is fully built to decide.
    /// </summary>
    public ITooltipModel queryRelatedTooltipViewModel(double a, double b)
    {
      if (_contains(a, b))
      {
        if (_tooltipContent() != null)
          return this;
      }
      return null;
    }
    public bool isVisible()
    {
      return _isVisible();
    }
    public virtual ElementType ElementKind
    {
      get
      {
        return ElementType.Point;
      }
    }
    /// <summary>
    /// Converted from the model on every access rather than cached.
    /// </summary>
    public IExtendedPointData data
    {
      get
      {
        return DataModelConverter._toPointDataModel(model);
      }
    }
    [Obsolete("The \"items\" has been deprecated.")]
    public List<object> items
    {
      get
      {
        // Returns an empty list, not null, when there is no model.
        if ((model == null ? 0 : 1) == 0)
          return new List<object>();
        return model._dataSlices._getItems();
      }
    }
    [Obsolete("The \"item\" has been deprecated.")]
    public Dictionary<string, ChartValue> item
    {
      get
      {
        return !(model == null) ? model.GetItems() : null;
      }
    }
    public Dictionary<string, ChartValue> getItem1()
    {
      return !(model == null) ? model.GetItems() : null;
    }
    public IPlotModel plot
    {
      get
      {
        return ModelResolver._toPlotModel(_getPlotView());
      }
    }
    /// <summary>
    /// Walks every plot area of the chart view from this point's plot area and collects each plot
    /// view that resolves to a model, so the list covers other plots too.
    /// </summary>
    public List<IPlotModel> plots
    {
      get
      {
        PlotCollector a = new PlotCollector();
        a.Plots = new List<IPlotModel>();
        this._getPlotView()._getLayoutView()._getPlotAreaView()._getDvView()._traversePlotAreaView<IHitItem>(new Handler2<IChartPlot, IHitItem>(a.CollectPlots), null);
        return a.Plots;
      }
    }
    public IPlotAreaModel plotArea
    {
      get
      {
        return ModelResolver._toPlotAreaModel(_getPlotView()._getLayoutView()._getPlotAreaView());
      }
    }
    public virtual IChartElement3 dataLabel
    {
      get
      {
        // Null when no label view has been set or the view is not a chart element.
        ILabelView a = _dataLabelView();
        return a != null ? (a is IChartElement3 ? a as IChartElement3 : null) : null;
      }
    }
    public bool selected
    {
      get
      {
        return _isSelected();
      }
      set
      {
        _updateSelected(value);
      }
    }
    public bool hover
    {
      get
      {
        return _isHover();
      }
      set
      {
        _updateHover(value);
      }
    }
    public string additionalKind
    {
      get
      {
        // Without a model the getter returns null and the setter does nothing.
        if ((model == null ? 0 : 1) == 0)
          return null;
        return model.additionalKind;
      }
      set
      {
        if ((model == null ? 0 : 1) == 0)
          return;
        T1 a = model;
        a.additionalKind = value;
      }
    }
    public bool _animationVisible
    {
      get
      {
        return animationVisible;
      }
      set
      {
        animationVisible = value;
      }
    }
    /// <summary>
    /// The base treats every coordinate as inside, so contains and queryRelatedTooltipViewModel
    /// succeed everywhere unless a subclass narrows it.
    /// </summary>
    public virtual bool _contains(double a, double b)
    {
      return true;
    }
    /// <summary>
    /// A filtered point is hidden first; otherwise it needs both base visibility and the animation
    /// flag.
    /// </summary>
    public override bool _isVisible()
    {
      if (_isFiltered())
        return false;
      if (base._isVisible())
        return _animationVisible;
      return false;
    }
    /// <summary>
    /// Holds the list that the traversal callback appends plot models to.
    /// </summary>
    private sealed class PlotCollector
    {
      public List<IPlotModel> Plots;
      internal void CollectPlots(IChartPlot b, IHitItem c)
      {
        foreach (IPlotAreaView d in b._getLayoutViews())
        {
          foreach (IPlotView e in d._findAllPlotViews())
          {
            IPlotModel f = ModelResolver._toPlotModel(e);
            if (f != null)
              ArrayExtensions.Append(Plots, new[] { f });
          }
        }
      }
    }
    /// <summary>
    /// Carries the display name so AnyMatches can compare it against names already used.
    /// </summary>
    private sealed class NameMatcher
    {
      public string Name;
      internal bool MatchesName(string b)
      {
        return b == Name;
      }
    }
  }
}
