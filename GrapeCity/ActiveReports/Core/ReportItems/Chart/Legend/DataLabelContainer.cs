/*
 * Decides when a bar plot gets data labels lined up in one column beside its bars, then builds and
 * places those labels. ChartPlugin2 checks the plot definition and options and returns a
 * DataLabelView4, which builds a DataLabelContainer for a BarPlotView. The container makes one
 * ConnectedDataLabel per point, using a SeriesPointAttacher for where the label attaches and a
 * JunctionPointLayouter for where its connecting line meets the text. _preparePadding must run
 * before _yRangePadding returns anything but null, and RelocateLabels runs after base layout.
 * TextStyleResolver keeps a label's text colour or swaps it for its RGB inverse, whichever has
 * more contrast with the background.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  /// <summary>
  /// Plugin for data label
  /// </summary>
  ///\~japanese<summary>
  /// データラベル用プラグイン
  ///</summary>
  internal class ChartPlugin2 : IDataLabelDefinitionBuilder, IInterfaceQueryable, IPluginInfo
  {
    /// <summary>
    /// Plugin metadata is set once here; the properties have private setters, so it cannot change
    /// later.
    /// </summary>
    public ChartPlugin2()
    {
      name = "Data Label";
      priority = 0;
      type = "Display";
    }

    private bool HasValueAxisMode(IPlotDefinition a)
    {
      return a._plotConfigOption.axisMode == AxisMode.all || a._plotConfigOption.axisMode == AxisMode.value;
    }

    /// <summary>
    /// Returns null to decline unless every check passes: scope is null or one of two lookup
    /// strings, a plugin is given, the plot type matches, axes are swapped, and the axis mode is
    /// neither all nor value.
    /// </summary>
    public IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition a, DataLabelModel b, IPlugin c)
    {
      if (b.scope != null && b.scope != ResourceStrings.LookupString("", 60782) && b.scope != ResourceStrings.LookupString("", 61496))
        return null;
      if (c == null)
        return null;
      if (a._getType() != ResourceStrings.LookupString("", 57817))
        return null;
      if (!a._plotConfigOption.swapAxes)
        return null;
      if (HasValueAxisMode(a))
        return null;

      IChartOption _args = c.arguments;
      bool? _strict = null;
      if (_args is IStrictModeOption _strictOption)
        _strict = _strictOption._strictMode;
      // Arguments that already carry padding options are used as they are; otherwise their
      // option() (null when there are no arguments) is wrapped in BarPaddingOptions with the
      // strict flag, which stays null when the arguments have no strict mode.
      IDataLabelPadded _optionBuilder = _args as IDataLabelPadded ?? new BarPaddingOptions(_args?.option(), _strict);

      // The scope check is repeated on the built options, since their scope can differ from the
      // model's.
      if (_optionBuilder.scope != null && _optionBuilder.scope != ResourceStrings.LookupString("", 60782) && _optionBuilder.scope != ResourceStrings.LookupString("", 61496))
        return null;

      return new DataLabelView4(a, _optionBuilder);
    }

    public string name { get; private set; }

    public string type { get; private set; }

    public double priority { get; private set; }

    /// <summary>
    /// Returns this for exactly two interface names and null for any other.
    /// </summary>
    public IInterfaceQueryable queryInterface(string a)
    {
      if (a == ResourceStrings.LookupString("", 61383) || a == ResourceStrings.LookupString("", 62035))
        return this;

      return null;
    }

    /// <summary>
    /// defaultPlugin
    /// </summary>
    ///\~japanese<summary>
    /// デフォルトプラグイン
    ///</summary>
    public static readonly ChartPlugin2 defaultPlugin = new ChartPlugin2();
  }

  /// <summary>
  /// data label definition
  /// </summary>
  ///\~japanese<summary>
  /// データラベル定義
  ///</summary>
  internal class DataLabelView4 : DataLabelViewBase<IDataLabelPadded>
  {
    public DataLabelView4(IPlotDefinition a, IDataLabelPadded b) : base(a, b)
    {
    }

    protected override ICloner<IDataLabelPadded> CreateCloner()
    {
      return new LabelOptionCloner();
    }

    /// <summary>
    /// Only bar plot views get a container; any other view yields null, so no labels are shown.
    /// </summary>
    public override ILabelContainerView _buildLabelContainerView(IPlotView a)
    {
      if (a is BarPlotView barView)
        return new DataLabelContainer<BarPlotView, IDataLabelPadded, DataLabelView4>(barView, this);
      return null;
    }
  }

  /// <summary>
  /// default data label point attachment info creater
  /// </summary>
  ///\~japanese<summary>
  /// デフォルトのデータラベルの注目点情報クリエーター
  ///</summary>
  internal class SeriesPointAttacher<T0> : PointAttachmentAgent where T0 : IPointView, IBoundable
  {
    private readonly T0 _point;

    public SeriesPointAttacher(T0 a)
    {
      _point = a;
    }

    /// <summary>
    /// The agent applies only when the point reports swapped axes; the query argument is ignored.
    /// </summary>
    public override bool _filter(IInterfaceQueryable a)
    {
      return _point._getSwapAxes();
    }

    public override PointAttachmentInfo pointAttachmentInfo(IInterfaceQueryable a)
    {
      return BuildAttachmentPoint(_point);
    }

    /// <summary>
    /// The attachment x is the bounds' right edge, or the left edge when the group's y axis is
    /// reversed; y is always the vertical centre. For bounds left 10, right 60, centre y 30, a
    /// non-reversed axis gives (60, 30).
    /// </summary>
    protected PointAttachmentInfo BuildAttachmentPoint(T0 a)
    {
      var c = GetAnnotationBounds(a);
      var b = GeometryFactory.buildPoint(0.0, 0.0);

      if (a._getCartesianSeriesView()._getCartesianGroupView()._yAxisView()._scaleModel._getReversed())
      {
        b.x = c.left;
      }
      else
      {
        b.x = c.right;
      }

      b.y = c.center.y;

      // Direction signs come from the group view, so labels extend the way the axes run.
      var d = ChartGeometryHelpers._getXYDirection(a._getCartesianSeriesView()._getCartesianGroupView(), null);
      return new PointAttachmentInfo(b, VectorFactory._buildHorizontalVector(), VectorFactory._buildVerticalVector(), d.xDir, d.yDir);
    }
  }

  /// <summary>
  /// text label layout
  /// </summary>
  ///\~japanese<summary>
  /// テキストラベルのレイアウト
  ///</summary>
  internal class JunctionPointLayouter : JunctionLayouter
  {
    private readonly IJunctionHostAlt _host;

    public JunctionPointLayouter(IDataLabelPadded a, IJunctionHostAlt b)
    {
      _host = b;
    }

    /// <summary>
    /// The junction is the middle of the host's left edge, mapped through the given matrix; the
    /// attachment info is not used.
    /// </summary>
    public IPoint2 _getJunction(ITransformMatrix a, PointAttachmentInfo b)
    {
      var d = _host.GetBoundingBox();
      return TransformHelper._transformPoint(a, GeometryFactory.buildPoint(d.left, d.top + d.height / 2), null);
    }
  }

  /// <summary>
  /// option cloner of data label
  /// </summary>
  ///\~japanese<summary>
  /// データラベルのオプション複製機
  ///</summary>
  internal class LabelOptionCloner : ICloner<IDataLabelPadded>
  {
    /// <summary>
    /// A value that can clone itself is cloned directly; otherwise a new BarPaddingOptions is
    /// filled field by field.
    /// </summary>
    public IDataLabelPadded _cloneOf(IDataLabelPadded a)
    {
      if (a is ICloneable<IDataLabelPadded> cloneable)
        return cloneable.clone();

      // Strict mode is carried over only when the source exposes it; otherwise it stays null.
      var _d = (a is IStrictModeOption a0 ? a0._strictMode : null);
      var _ret = new BarPaddingOptions(null, _d);
      _ret._setOption(a.option());

      CopyPaddingOptions(a, _ret);

      return _ret;
    }

    private void CopyPaddingOptions(IDataLabelPadded a, IDataLabelPadded b)
    {
      // Shared data label fields are copied first, then the three padding-specific fields that the
      // shared copier does not touch.
      DataLabelOptionCloner._dataLabelOptionCloneMaker.Copy(a, b);

      b.minPaddingInside = a.minPaddingInside;
      b.paddingOutside = a.paddingOutside;
      // A null line style stays null; any other style goes through the style cloner.
      b.connectingLineStyle = a.connectingLineStyle == null ? null : StyleOptionCloner._styleOptionCloneMaker._cloneOf(a.connectingLineStyle);
    }
  }

  /// <summary>
  /// data label view
  /// </summary>
  ///\~japanese<summary>
  /// データラベルのビュー
  ///</summary>
  internal class DataLabelContainer<T0, T1, T2> : LabelBuilderBase<T0, T1, T2, ConnectedDataLabel>, IPaddingProvider, IInterfaceQueryable
    where T0 : BarPlotView
    where T1 : IDataLabelPadded
    where T2 : IDataLabelDefinition, IDataSource<T1>
  {
    /// <summary>
    /// Stays null until _preparePadding runs; after that it holds two values, before and after the
    /// y range.
    /// </summary>
    private System.Collections.Generic.List<double> _yPadding;

    public DataLabelContainer(T0 a, T2 b) : base(a, b)
    {
    }

    #region IPaddingProvider member

    /// <summary>
    /// No extra padding is asked for on the x range.
    /// </summary>
    public System.Collections.Generic.List<double> _xRangePadding()
    {
      return null;
    }

    public System.Collections.Generic.List<double> _yRangePadding()
    {
      return _yPadding;
    }

    #endregion

    private IAttachmentAgentProvider CreateAttachmentProvider(IPointView a)
    {
      // The registry holds a single agent, so the point's own bounds alone decide where the label
      // attaches.
      AttachmentAgent[] _bpds = { new SeriesPointAttacher<IPointView>(a) };
      return new AttachmentAgentRegistry(_bpds);
    }

    protected override ConnectedDataLabel CreateLabel(IPointView2 a)
    {
      var _l = a._dataLabel();
      if (_l == null)
        return null;
      var _f = a as IPointView;
      if (_f == null)
        return null;
      // Points are skipped unless they are attachment hosts, or alternate hosts with swapped axes.
      if (!(_f is AttachmentHost) && (!(_f is AltAttachmentHost) || !_f._getSwapAxes()))
        return null;
      var _h = _f._getTextOption() as IDataLabelPadded;
      var _ret = CreateLabelItem(_f, _h);
      if (_ret == null)
        return null;
      var _c = CreateJunctionSource(_l, _h);
      var _bpf = CreateAttachmentProvider(_f);
      // The label is discarded if either the content or the agent cannot be made, so no half-built
      // label is kept.
      if (_c == null || _bpf == null)
        return null;

      _ret._setContent(_c);
      _ret.BindAgent(_bpf);
      return _ret;
    }

    private ConnectedDataLabel CreateLabelItem(IPointView2 a, IDataLabelPadded b)
    {
      return new ConnectedDataLabel(a, b.connectingLineStyle);
    }

    private IJunctionSource CreateJunctionSource(ITextContent a, IDataLabelPadded b)
    {
      var c = new IJunctionHostAlt(a.Text, CreateTextStyle(b));
      c.backgroundStyle = b.style;
      // The layouter keeps a reference to the host it belongs to, so the junction follows that
      // host's own bounding box.
      c.junctionLayouter = new JunctionPointLayouter(b, c);
      return c;
    }

    private System.Collections.Generic.List<ConnectedDataLabel> GetLabels()
    {
      return LabelViews;
    }

    /// <summary>
    /// Measures every label with the renderer, then reserves space after the y range equal to
    /// inside padding + outside padding + widest label. With inside 3, outside 5 and widest 40 this
    /// gives [0, 48]; with no labels the width term is 0.
    /// </summary>
    public void _preparePadding(IChartRenderer a)
    {
      double _b = 0;
      var c = _getOption();

      if (c.paddingOutside != 0)
      {
        _b = c.paddingOutside;
      }

      double _pin = 0;
      if (c.minPaddingInside != 0)
      {
        _pin = c.minPaddingInside;
      }

      double _sf = 0;

      foreach (var o in GetLabels())
      {
        o._refreshSize(a);
        _sf = MathHelper.Max(o.width, _sf);
      }

      _yPadding = new System.Collections.Generic.List<double>(new[] {
          0, _pin + _b + _sf
        });
    }

    /// <summary>
    /// Base layout runs first; relocation then replaces each label's x while keeping the y it was
    /// given.
    /// </summary>
    protected override void LayoutLabels(IChartRenderer a, IRenderContext b)
    {
      base.LayoutLabels(a, b);

      RelocateLabels();
    }

    /// <summary>
    /// Lines all labels up in one column. With a normal y axis, labels sit at layout right −
    /// outside padding − widest label, so right 500, padding 5 and widest 40 put every label at x
    /// 455. With a reversed axis, they sit at the owner's left + padding, so left 20 gives 25.
    /// </summary>
    private void RelocateLabels()
    {
      var b = _getOption();
      double a = 0;

      if (b.paddingOutside != 0)
      {
        a = b.paddingOutside;
      }

      var c = _owner;
      if (!c._yAxisView()._scaleModel._getReversed())
      {
        double i = 0;
        foreach (var e in GetLabels())
        {
          i = MathHelper.Max(e.width, i);
        }

        c = _owner;
        var j = c._getLayoutView()._rectangle();

        foreach (var e in GetLabels())
        {
          // Labels whose transform info is not a positioned shape keep the position set by base
          // layout.
          if (e._getMatrixTransformInfo() is IPositionedShape g)
          {
            g._setConnectionPoint(j.right - a - i, g._getConnectionPoint().y);
          }
        }
      }
      else
      {
        c = _owner;
        var k = c._rectangle();

        foreach (var e in GetLabels())
        {
          if (e._getMatrixTransformInfo() is IPositionedShape h)
          {
            h._setConnectionPoint(k.left + a, h._getConnectionPoint().y);
          }
        }
      }
    }

    public override IInterfaceQueryable queryInterface(string a)
    {
      // One interface name resolves to this container as padding provider; all other names go to
      // the base class.
      if (a == ResourceStrings.LookupString("", 59503))
        return this;

      return base.queryInterface(a);
    }
  }

  internal class TextStyleResolver : ITextStyleBuilder
  {
    /// <summary>
    /// Returns style a unchanged when there is no usable background or text colour, or when the
    /// current text already contrasts at least as well as its inverse.
    /// </summary>
    public IStyle2 _buildTextStyle(IStyle2 a, IStyle2 b)
    {
      var _n = GetBackgroundColor(b.fill);
      if (_n == null)
        return a;

      // When no text fill is set, the default style colour is used as the current text colour.
      var l = ParseColor(a.textFill != null ? a.textFill : (ChartColor._defaultStyleColor() as ISolidColor).color);

      if (l == null)
        return a;
      // The inverse flips each RGB channel and keeps alpha: (0, 0, 0) becomes (255, 255, 255).
      var d = new CssColor(+255.0 - l.Red, +255.0 - l._green, +255.0 - l.Blue, l._alpha);

      var f = ContrastRatio(l, _n);
      var h = ContrastRatio(d, _n);

      if (f >= h)
        return a;

      // A clone is changed, so the incoming style is never modified.
      var i = StyleCloner._styleCloneMaker._cloneOf(a);
      i.textFill = d._toCss();

      return i;
    }

    /// <summary>
    /// Solid fills give their colour, gradients give their first stop, and empty gradients or other
    /// fills give null.
    /// </summary>
    private IRgbColor GetBackgroundColor(IColor a)
    {
      if (a is ISolidColor solid)
        return ColorConverter2.ToRgba(ColorParser._buildNativeColorFromCss(solid.color));

      if (a is ILinearGradient linear && linear.colorStops.Count > 0)
        return ColorConverter2.ToRgba(ColorParser._buildNativeColorFromCss(ArrayExtensions.Get(linear.colorStops, 0).color));

      if (a is IRadialGradient radial && radial.colorStops.Count > 0)
        return ColorConverter2.ToRgba(ColorParser._buildNativeColorFromCss(ArrayExtensions.Get(radial.colorStops, 0).color));

      return null;
    }

    private IRgbColor ParseColor(string a)
    {
      var _c = ColorParser._buildNativeColorFromCss(a);
      if (_c == null)
        return null;

      return ColorConverter2.ToRgba(_c);
    }

    /// <summary>
    /// Ratio is (lighter + 0.05) / (darker + 0.05) of relative luminances: black on white gives (1
    /// + 0.05) / (0 + 0.05) = 21, equal colours give 1.
    /// </summary>
    private double ContrastRatio(IRgbColor a, IRgbColor b)
    {
      var _l = RelativeLuminance(a.Red, a._green, a.Blue);
      var _d = RelativeLuminance(b.Red, b._green, b.Blue);
      var _f = MathHelper.Max(_l, _d);
      var _h = MathHelper.Min(_l, _d);
      return (_f + 0.05) / (_h + 0.05);
    }

    /// <summary>
    /// Weights the linearised channels 0.2126, 0.7152 and 0.0722, so green counts most; white gives
    /// 1 and black 0.
    /// </summary>
    private double RelativeLuminance(double a, double b, double c)
    {
      return +0.2126 * LinearizeChannel(a) + +0.7152 * LinearizeChannel(b) + +0.0722 * LinearizeChannel(c);
    }

    /// <summary>
    /// Scales a 0–255 channel to 0–1; small values are divided by 12.92 and the rest use the 2.4
    /// power curve, so 255 maps to 1 and 0 to 0.
    /// </summary>
    private double LinearizeChannel(double a)
    {
      a /= +255.0;

      if (a <= +0.03928)
        return (a / +12.92);

      return MathHelper.pow((a + +0.055) / +1.055, +2.4);
    }
  }
}
