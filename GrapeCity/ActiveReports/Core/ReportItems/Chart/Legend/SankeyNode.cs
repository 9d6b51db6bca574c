/*
 * Represents one node of a Sankey plot as a chart element holding its data value, style, label and
 * tooltip options, and its hover and selection state. The constructor copies the label and tooltip
 * options from the plot definition and resolves a palette color through the element options
 * builder. The style option and adorner point list are built on first use and cached. Conditional
 * formatting rules write into the node through _setRuleActionPropertyValue, which routes dotted
 * paths either to the state flags or into the Style, Text and Tooltip options. Subclasses supply
 * weight, index, shape, path points and label text, and layer base, selection and hover styles
 * with ApplyNodeStyle or ComposeNodeStyle.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Abstract base for Sankey nodes; concrete subclasses decide geometry and label text, while this
  /// class owns state, options and style layering.
  /// </summary>
  internal abstract class SankeyNode : ChartElementBase2<SankeyPlotView>, SankeyNodeView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IConditionalFormattingTarget, IRuleActionSetter, ISankeyNodeModel, ITooltipModel, IRelatedTooltipProvider, IShapesContainer
  {
    /// <summary>
    /// Cached result of BuildPathPoints; null means it must be rebuilt on the next
    /// _getAdornerLocations call.
    /// </summary>
    private System.Collections.Generic.List<IPoint2> adornerLocations;
    private bool selectedFlag;
    private bool hoverFlag;
    /// <summary>
    /// Stays null until the style property is first read.
    /// </summary>
    private StyleOption styleCache;
    /// <summary>
    /// Assigned by subclasses; while it is null, _hitTest never reports a hit.
    /// </summary>
    protected IGraphicsShape hitTestShape;
    private ChartValue valueData;
    private ElementOptions nodeStyleBuilder;
    private DataLabelModel textOption;
    private TooltipOption tooltipOption;
    private IColor paletteColor;
    public abstract double _weight();
    public abstract int _getIndex();
    protected abstract IShape _shape();
    protected abstract System.Collections.Generic.List<IPoint2> BuildPathPoints();
    protected abstract string EvaluateLabelTemplate(TooltipOption option);
    /// <summary>
    /// When c is null a SankeyNodeStyleBuilder built with a null argument is used. _value and
    /// _nodeStyleBuilder are assigned before the palette color is built because the color builder
    /// receives this node and reads from the builder.
    /// </summary>
    public SankeyNode(SankeyPlotView a,ChartValue b,ElementOptions c = null) : base(a)
    {
      _value = b;
      _nodeStyleBuilder = (c == null ? new SankeyNodeStyleBuilder(null) : c);
      // Either option stays null when the plot definition supplies no node text or tooltip option.
      _textOption = CreateTextOption(_getSankeyPlotView()._getSankeyPlotDefinition());
      _tooltipOption = CreateTooltipOption(_getSankeyPlotView()._getSankeyPlotDefinition());
      _paletteColor = _nodeStyleBuilder._nodeColorBuilder._buildNodeColor(this);
    }
    protected bool HasPlotSelection()
    {
      return _owner._getLayoutView()._getPlotAreaView()._hasSelection();
    }
    protected void ResetAdornerLocations()
    {
      adornerLocations = null;
    }
    public ChartValue value
    {
      get { return _value; }
    }
    public DataLabelModel text
    {
      get { return _textOption; }
    }
    public TooltipOption tooltip
    {
      get { return _tooltipOption; }
    }
    public StyleOption style
    {
      get
      {
        if(null == styleCache)
        {
          styleCache = CreateStyle();
        }
        return styleCache;
      }
    }
    public bool hover
    {
      get { return _isHover(); }
      set
      {
        _updateHover(value);
      }
    }
    public bool selected
    {
      get { return _isSelected(); }
      set
      {
        _updateSelected(value);
      }
    }
    public GrapeCity.DataVisualization.Options.ElementType ElementKind
    {
      get { return (GrapeCity.DataVisualization.Options.ElementType)EmbeddedArrays.GetInt(119); }
    }
    public IChartElement3 parent
    {
      get { return _getSankeyPlotView(); }
    }
    public ChartValue _value
    {
      get { return valueData; }
      private set
      {
        valueData = value;
      }
    }
    public ElementOptions _nodeStyleBuilder
    {
      get { return nodeStyleBuilder; }
      private set
      {
        nodeStyleBuilder = value;
      }
    }
    public DataLabelModel _textOption
    {
      get { return textOption; }
      private set
      {
        textOption = value;
      }
    }
    public TooltipOption _tooltipOption
    {
      get { return tooltipOption; }
      private set
      {
        tooltipOption = value;
      }
    }
    public IColor _paletteColor
    {
      get { return paletteColor; }
      private set
      {
        paletteColor = value;
      }
    }
    public SankeyPlotView _getSankeyPlotView()
    {
      return _owner;
    }
    public ISankeyNodeModel _toSankeyNodeModel()
    {
      return this;
    }
    public StyleOption _internalStyle()
    {
      // Returns the cache without creating it, so null here means style has never been read.
      return (null != styleCache) ? styleCache : null;
    }
    public bool _isHover()
    {
      return hoverFlag;
    }
    public void _updateHover(bool a)
    {
      if(hoverFlag != a)
      {
        hoverFlag = a;
      }
    }
    public System.Collections.Generic.List<IPoint2> _getAdornerLocations()
    {
      if(null == adornerLocations)
      {
        // The list is built once and reused until ResetAdornerLocations clears it.
        adornerLocations = BuildPathPoints();
      }
      return adornerLocations;
    }
    public bool _isSelected()
    {
      return selectedFlag;
    }
    public void _updateSelected(bool a)
    {
      if(selectedFlag != a)
      {
        selectedFlag = a;
      }
    }
    public void _applyConditionFormattingRule(IConditionalFormattingRule a)
    {
      a._evaluate(this);
    }
    public void _afterApplyConditionFormattingRules()
    {
    }
    /// <summary>
    /// Example: "Style.fill.color" slices into Style, fill, color; the Style option is fetched,
    /// "fill" is resolved from it, and "color" is set on the result. A single segment such as
    /// "Hover" goes to SetStateProperty instead.
    /// </summary>
    public void _setRuleActionPropertyValue(string a,object b)
    {
      if(HashHelper._isNullOrEmptyString(a))
      {
        return;
      }
      System.Collections.Generic.List<string> path = PathTemplates.slicePathArray(a);
      string result = path[0];
      // One-segment paths only address the Hover and Selected flags.
      if(path.Count == 1)
      {
        SetStateProperty(result,b);
        return;
      }
      object target = GetChildOption(result);
      System.Collections.Generic.List<string> targetPath = path.GetRange(1,path.Count-1);
      // The loop walks only the intermediate segments; with exactly two segments it does not run
      // and the last segment is set directly on the child option.
      for(int index = 0; index < targetPath.Count-1; index++)
      {
        string part = targetPath[index];
        if(target is IRuleActionSetter)
        {
          (target as IRuleActionSetter)._setRuleActionPropertyValue(string.Join(".",targetPath),b);
          return;
        }
        target = ValuePathResolver._getValueFromPath(target,part);
        if(null == target)
        {
          // A missing intermediate object silently ends the update.
          return;
        }
      }
      if(null != target)
      {
        HashHelper._setPropertyValue(target,targetPath[targetPath.Count-1],b);
      }
    }
    /// <summary>
    /// Names other than "Hover" and "Selected" are ignored; the value is converted with
    /// _anyObjectToBoolean.
    /// </summary>
    protected void SetStateProperty(string a,object b)
    {
      if(a == "Hover")
      {
        hover = HashHelper._anyObjectToBoolean(b);
      }
      else if(a == "Selected")
      {
        selected = HashHelper._anyObjectToBoolean(b);
      }
    }
    /// <summary>
    /// Matching is case-sensitive; any other name yields null, which makes the rule update do
    /// nothing.
    /// </summary>
    protected object GetChildOption(string a)
    {
      if(a == "Style")
      {
        return style;
      }
      else if(a == "Text")
      {
        return text;
      }
      else if(a == "Tooltip")
      {
        return tooltip;
      }
      return null;
    }
    public bool contains(IPoint2 a)
    {
      // Every point counts as inside, so tooltip lookup depends only on whether tooltip content
      // exists.
      return true;
    }
    /// <summary>
    /// Returns null when the template evaluates to null or to an empty string; the text style is
    /// built only for a non-null result.
    /// </summary>
    public ITextContents _tooltipContent()
    {
      string content = EvaluateLabelTemplate(_tooltipOption);
      if(content != null)
      {
        IStyle2 textStyle = BuildTooltipTextStyle(_getSankeyPlotView()._getSankeyPlotDefinition(),_tooltipOption);
        if(content.Length > 0)
        {
          return new TooltipContent(content,textStyle);
        }
      }
      return null;
    }
    public ITooltipModel queryRelatedTooltipViewModel(double a,double b)
    {
      if(contains(GeometryFactory.buildPoint(a,b)))
      {
        if(_tooltipContent() != null)
        {
          return this;
        }
      }
      return null;
    }
    public override IInterfaceQueryable queryInterface(string interfaceName)
    {
      // The six listed interface names resolve to this node; any other name is passed to the base
      // class.
      if((((interfaceName == "IChartPlaceable") ? 1 : 0) == 0) && (((interfaceName == "IChartObject") ? 1 : 0) == 0) && (((interfaceName == "IHasChartStyle") ? 1 : 0) == 0) && (((interfaceName == "IPaletteColorable") ? 1 : 0) == 0) && (((interfaceName == "ISankeyNode") ? 1 : 0) == 0) && (((interfaceName == "IChartData") ? 1 : 0) == 0))
      {
        return base.queryInterface(interfaceName);
      }
      return this;
    }
    public System.Collections.Generic.List<IShape> shapes
    {
      get
      {
        // A new one-element list is built on every read.
        return new System.Collections.Generic.List<IShape>
        {
          _shape()
        };
      }
    }
    private StyleOption CreateStyle()
    {
      // The node style starts from the cloner's result for the plot-level node style, or an empty
      // StrictCloneableOption when no node or node style is configured.
      SankeyNodeOption a = _getSankeyPlotView()._getSankeyPlotDefinition()._getSankeyPlotConfigOption().node;
      if((null != a) && (null != a.style))
      {
        return StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.style);
      }
      return new StrictCloneableOption();
    }
    public virtual IHitTestResult _hitTest(IPoint2 a,int b,IPredicate<IHitTestResult> c)
    {
      // Only hits at the requested z level count.
      if(_zLevel != b)
      {
        return null;
      }
      if((null != hitTestShape) && hitTestShape._contains(a.x,a.y))
      {
        IHitTestResult result;
        result = new ChartPointElement(a,this,this,(GrapeCity.DataVisualization.Options.ElementType)EmbeddedArrays.GetInt(119),null);
        // A hit is dropped when a predicate is given and rejects it.
        return ((null != c) && (!c.predicate(result))) ? null : result;
      }
      return null;
    }
    /// <summary>
    /// Missing style, format and textStyle are filled with empty options so rule paths such as
    /// Text.style resolve to an object instead of stopping at null.
    /// </summary>
    private DataLabelModel CreateTextOption(SankeyPlotDefinition a)
    {
      DataLabelModel nodeTextOption = a._getNodeTextOption();
      if(null != nodeTextOption)
      {
        DataLabelModel result = DataLabelTextOptionCloner._plotConfigTextOptionCloneMarker._cloneOf(nodeTextOption);
        if(null == result.style)
        {
          result.style = new StrictCloneableOption();
        }
        if(null == result.format)
        {
          result.format = new NamedValueOption();
        }
        if(null == result.textStyle)
        {
          result.textStyle = new TextStyleOption2();
        }
        return result;
      }
      return null;
    }
    /// <summary>
    /// Same pattern as CreateTextOption, without a format member.
    /// </summary>
    private TooltipOption CreateTooltipOption(SankeyPlotDefinition a)
    {
      TooltipOption nodeTooltip = a._getNodeTooltipOption();
      if(null != nodeTooltip)
      {
        TooltipOption result = TooltipOptionCloner._plotConfigTooltipOptionCloneMarker._cloneOf(nodeTooltip);
        if(null == result.style)
        {
          result.style = new StrictCloneableOption();
        }
        if(null == result.textStyle)
        {
          result.textStyle = new TextStyleOption2();
        }
        return result;
      }
      return null;
    }
    /// <summary>
    /// Layers are applied in order: base style, then the selected or unselected style only while
    /// the plot area has a selection, then the hover style last.
    /// </summary>
    protected IStyle2 ComposeNodeStyle(ElementOptions a,SankeyNodeView b,IRenderContext c)
    {
      IStyle2 styleOption = a._buildNodeStyle(b);
      IStyle2 selectedStyleOption=null;
      IStyle2 unselectedStyleOption=null;
      IStyle2 hoverStyleOption=null;
      if(HasPlotSelection())
      {
        if(_isSelected())
        {
          selectedStyleOption = a._buildNodeSelectedStyle(this);
        }
        else
        {
          unselectedStyleOption = a._buildNodeUnselectedStyle(this);
        }
      }
      if(_isHover())
      {
        hoverStyleOption = a._buildNodeHoverStyle(b);
      }
      // Results go into a fresh empty style so none of the built layers is modified.
      IStyle2 result=StyleBuilder._buildStyle(null,null,null,null,null,null,null);
      StyleBuilder._applyAllStyle(result,styleOption);
      StyleBuilder._applyAllStyle(result,selectedStyleOption);
      StyleBuilder._applyAllStyle(result,unselectedStyleOption);
      StyleBuilder._applyAllStyle(result,hoverStyleOption);
      return result;
    }
    protected IStyle2 BuildBaseStyle()
    {
      IStyle2 result = StyleBuilder._buildStyle(null,null,null,null,null,null,null);
      StyleBuilder._applyStyle(result,_nodeStyleBuilder._buildNodeStyle(this));
      return result;
    }
    /// <summary>
    /// a is cleared first, so the result holds only the layers applied here, in the same order as
    /// ComposeNodeStyle.
    /// </summary>
    protected void ApplyNodeStyle(IStyle2 a,IRenderContext b)
    {
      StyleBuilder._clearStyle(a);
      StyleBuilder._applyStyle(a,BuildBaseStyle());
      if(HasPlotSelection())
      {
        if(_isSelected())
        {
          StyleBuilder._applyStyle(a,_nodeStyleBuilder._buildNodeSelectedStyle(this));
        }
        else
        {
          StyleBuilder._applyStyle(a,_nodeStyleBuilder._buildNodeUnselectedStyle(this));
        }
      }
      if(_isHover())
      {
        StyleBuilder._applyStyle(a,_nodeStyleBuilder._buildNodeHoverStyle(this));
      }
    }
    /// <summary>
    /// Starts from a copy of the default text style, then applies chart-wide fill, line and text,
    /// the tooltip's fill and line, the plot text style and finally the tooltip text style, so
    /// tooltip settings are applied last.
    /// </summary>
    private IStyle2 BuildTooltipTextStyle(SankeyPlotDefinition a,TooltipOption b)
    {
      IStyle2 result = StyleCloner._styleCloneMaker._cloneOf(ChartDefaults._defaultTextStyle());
      IChartConfig flowChartConfigOption = a._getDvConfigOption();
      ChartStyleConverter._applyFillStyleFromStyleOption(result,flowChartConfigOption.style);
      ChartStyleConverter._applyLineStyleFromStyleOption(result,flowChartConfigOption.style);
      ChartStyleConverter._applyTextStyleOption(result,flowChartConfigOption.textStyle);
      ChartStyleConverter._applyFillStyleFromStyleOption(result,b.style);
      ChartStyleConverter._applyLineStyleFromStyleOption(result,b.style);
      ChartStyleConverter._applyTextStyleOption(result,a._plotConfigOption.textStyle);
      ChartStyleConverter._applyTextStyleOption(result,b.textStyle);
      return result;
    }
  }
}
