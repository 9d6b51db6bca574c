/*
 * Builds, lays out, renders and hit-tests the data labels of a chart plot, and picks a chart
 * definition from plugin builders. DataLabelsViewBase holds the label views for one data label
 * definition: useData fills labelViews through BuildLabels, _layout resets overlap state on a
 * lazily created resolver and then calls LayoutLabels, and rendering applies overlap before
 * drawing. LabelBuilderBase makes one label per filtered point view and links each label back to
 * its point, and DataLabelsView hands layout to a plugin-resolved layout list and drawing to the
 * plot's label renderer. DataLabelViewBase2 is one point's label: it resolves text settings from
 * the point, then the label, plot and global options, and builds a line from the point to the
 * label. ChartDefinitionBuilderRegistry is a lazily created shared registry that returns the first
 * definition a builder produces.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Base view for the labels of one data label definition; T0 is the owning plot view, T1 the
    /// label option type, T2 the definition that also supplies T1, and T3 the rotatable,
    /// hit-testable label view type.
    /// </summary>
    internal abstract class DataLabelsViewBase<T0, T1, T2, T3> :
        ChartElementBase2<T0>,
        ILabelContainerView,
        IView,
        IInterfaceQueryable,
        IPlotAddition,
        ICoordinateSystemLayout,
        IHitTestable,
        IIdentifiableView,
        IChartElement3,
        IChartElement2,
        ILabelTraversal,
        IDataSource<T1>,
        IBoundingRectangleProvider2
        where T0 : IPlotView
        where T1 : ILabelTemplate
        where T2 : IDataLabelDefinition, IDataSource<T1>
        where T3 : IRotatableLabelView, IHitTestable
    {
        /// <summary>
        /// Filled on the first Id() call and never cleared, so later changes to the owner's id or
        /// the definition's index are not reflected.
        /// </summary>
        private string cachedId;
        /// <summary>
        /// Chosen from the overlapping-labels option on first use and never replaced, so changing
        /// that option afterwards does not change this instance's resolver.
        /// </summary>
        private ILabelOverlapResolver overlapResolver;
        protected readonly T2 dataLabelDefinition;
        /// <summary>
        /// Empty until useData runs; useData replaces the whole list rather than adding to it.
        /// </summary>
        protected List<T3> labelViews;

        /// <summary>
        /// Called only by useData; the returned list becomes labelViews.
        /// </summary>
        protected abstract List<T3> BuildLabels();

        /// <summary>
        /// Called by _layout after the overlap flags are reset.
        /// </summary>
        protected abstract void LayoutLabels(IChartRenderer renderer, IRenderContext context);

        public DataLabelsViewBase(T0 plotView, T2 definition) : base(plotView)
        {
            dataLabelDefinition = definition;
            labelViews = new List<T3>();
            overlapResolver = null;
        }

        /// <summary>
        /// Options come from the definition's own data source, so every label of this view shares
        /// the same template.
        /// </summary>
        public T1 _getOption()
        {
            return dataLabelDefinition._getOption();
        }

        protected ILabelOverlapResolver GetOverlapResolver()
        {
            if (overlapResolver == null)
            {
                overlapResolver = CreateOverlapResolver(_getOverlappingLabels());
            }
            return overlapResolver;
        }

        /// <summary>
        /// Overlap is applied first so the flags read below belong to this pass; a label with no
        /// flag (null) is treated as not overlapping and is drawn.
        /// </summary>
        protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
        {
            if (context._renderLabel)
            {
                GetOverlapResolver()._applyOverlap(this);
                foreach (T3 label in labelViews)
                {
                    bool? overlap = label._getOverlap();
                    if (!overlap.HasValue || !overlap.Value)
                    {
                        label._render(renderer, context);
                    }
                }
            }
        }

        /// <summary>
        /// Only answers for its own z level, and walks the labels from last to first so the label
        /// drawn on top is hit first; labels flagged as overlapping are hidden and so are skipped,
        /// as are null entries.
        /// </summary>
        public virtual IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> predicate)
        {
            if (_zLevel != zLevel)
            {
                return null;
            }
            foreach (T3 label in ArrayExtensions.reverse<T3>(ArrayExtensions.concat<T3>(labelViews)))
            {
                if (label != null)
                {
                    bool? overlap = label._getOverlap();
                    if (overlap.HasValue && overlap.Value)
                    {
                        continue;
                    }
                    IHitTestResult result = label._hitTest(point, zLevel, predicate);
                    if (result != null)
                    {
                        return result;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Layers are applied from broadest to most specific: a default text style, then the global
        /// config, then the plot config, then the label option, so the label option is applied
        /// last.
        /// </summary>
        protected IStyle2 BuildLabelTextStyle(ILabelTemplate option)
        {
            IStyle2 style = StyleBuilder._buildTextStyle(null, null, "Arial", "#000000");
            ChartStyleConverter._applyTextStyleOption(style, _getPlotView()._getPlotDefinition()._getDvConfigOption().textStyle);
            ChartStyleConverter._applyTextStyleOption(style, _getPlotView()._getPlotDefinition()._plotConfigOption.textStyle);
            ChartStyleConverter._applyTextStyleOption(style, option.textStyle);
            return style;
        }

        /// <summary>
        /// Looks for an alignment in the label option, then the plot config, then the global
        /// config, and falls back to center; for example, no label alignment and a plot alignment
        /// of left gives left.
        /// </summary>
        protected HAlign GetLabelTextAlignment(ILabelTemplate option)
        {
            IPlotDefinition plotDefinition = _getPlotView()._getPlotDefinition();
            HAlign? alignment = option.textStyle == null ? null : option.textStyle.alignment;
            if (!alignment.HasValue)
            {
                if (plotDefinition._plotConfigOption.textStyle != null)
                {
                    alignment = plotDefinition._plotConfigOption.textStyle.alignment;
                }
            }
            if (!alignment.HasValue)
            {
                if (plotDefinition._getDvConfigOption().textStyle != null)
                {
                    alignment = plotDefinition._getDvConfigOption().textStyle.alignment;
                }
            }
            if (!alignment.HasValue)
            {
                alignment = HAlign.center;
            }
            return alignment.Value;
        }

        /// <summary>
        /// The key joins the option scope with the definition's position in the plot's definition
        /// list, so two definitions with the same scope still get different keys; the joined text
        /// is prefixed with a constant and hashed.
        /// </summary>
        protected string GetLabelKey()
        {
            T0 plotView = _owner;
            T1 option = _getOption();
            string index = ConvertHelper.toString(ArrayExtensions.indexOf<IDataLabelDefinition>(plotView._getPlotDefinition()._dataLabelDefinitions(), dataLabelDefinition));
            string key = option.scope + index;
            return HashHelper._hashCode("cath" + key);
        }

        /// <summary>
        /// rotate and flex get a flagger, throttle gets an adjuster, and every other value,
        /// including unknown ones, gets SetOverlapResolver.
        /// </summary>
        protected virtual ILabelOverlapResolver CreateOverlapResolver(OverlappingLabels overlappingLabels)
        {
            if (overlappingLabels == OverlappingLabels.rotate || overlappingLabels == OverlappingLabels.flex)
            {
                return new LabelOverlapFlagger();
            }
            if (overlappingLabels == OverlappingLabels.throttle)
            {
                return new LabelOverlapAdjuster();
            }
            return new SetOverlapResolver();
        }

        public IDataLabelDefinition _getDataLabelDefinition()
        {
            return dataLabelDefinition;
        }

        /// <summary>
        /// Virtual so a subclass can choose the overlap mode by other means; it is read only when
        /// the resolver is first created.
        /// </summary>
        public virtual OverlappingLabels _getOverlappingLabels()
        {
            return _getOption().overlappingLabels;
        }

        public void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> handler, TContext context)
            where TContext : IHitItem
        {
            TraverseHelpers._traverseArrayWithTraverseContext<ITextLabelView, T3, TContext>(handler, labelViews, context, false);
        }

        public IPlotView _getPlotView()
        {
            return _owner;
        }

        /// <summary>
        /// Default for every label view unless a subclass overrides it.
        /// </summary>
        public virtual OverlayDisplay _getOverlayDisplay()
        {
            return OverlayDisplay.overlay;
        }

        /// <summary>
        /// Overlap flags are cleared before the labels are positioned, so labels hidden in an
        /// earlier pass are checked again at their new positions.
        /// </summary>
        public virtual void _layout(IChartRenderer renderer, IRenderContext context)
        {
            GetOverlapResolver()._resetOverlap(this);
            LayoutLabels(renderer, context);
        }

        /// <summary>
        /// Must run before layout and rendering, or those steps see an empty list; calling it again
        /// rebuilds every label from the current point views.
        /// </summary>
        public void useData()
        {
            labelViews = BuildLabels();
        }

        /// <summary>
        /// Joins the bounding rectangles of the visible labels that expose a rectangle provider,
        /// and returns null when no label adds one.
        /// </summary>
        public virtual IRectangle _getBoundingRectangle()
        {
            List<IRectangle> rectangles = new List<IRectangle>();
            foreach (T3 label in labelViews)
            {
                if (label._isVisible())
                {
                    IBoundingRectangleProvider2 provider = label.queryInterface(ResourceStrings.LookupString("", 62840)) as IBoundingRectangleProvider2;
                    if (provider != null)
                    {
                        ArrayExtensions.Append(rectangles, new IRectangle[] { provider._getBoundingRectangle() });
                    }
                }
            }
            if (rectangles.Count > 0)
            {
                return RectangleHelper._unionOfRectangles(ArrayExtensions.toArray<IRectangle>(rectangles));
            }
            return null;
        }

        /// <summary>
        /// The owner id plus the label key, so each definition of a plot gets its own id.
        /// </summary>
        public string Id()
        {
            if (cachedId == null)
            {
                cachedId = _owner.Id() + GetLabelKey();
            }
            return cachedId;
        }

        public ElementType ElementKind
        {
            get { return ElementType.dvLabel; }
        }

        public IChartElement3 parent
        {
            get { return (IChartElement3)_owner; }
        }

        /// <summary>
        /// Only two names are answered, one with this view and one with a packed copy of its
        /// bounds; every other name gives null without asking the base class.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string name)
        {
            if (name == "Cath.Plot.DataLabel")
            {
                return this;
            }
            if (name == "Exts.Dv.Plot.DataLabel")
            {
                return ClonedBounds.Pack(this);
            }
            return null;
        }
    }

    /// <summary>
    /// Adds per-point label creation and per-label layout to the base view.
    /// </summary>
    internal abstract class LabelBuilderBase<T0, T1, T2, T3> : DataLabelsViewBase<T0, T1, T2, T3>
        where T0 : IPlotView
        where T1 : ILabelTemplate
        where T2 : IDataLabelDefinition, IDataSource<T1>
        where T3 : ILabelView
    {
        protected abstract T3 CreateLabel(IPointView2 pointView);

        public LabelBuilderBase(T0 plotView, T2 definition) : base(plotView, definition)
        {
        }

        /// <summary>
        /// A null from CreateLabel leaves that point without a label; each kept label is also
        /// registered on its point so the point can reach it later.
        /// </summary>
        protected override List<T3> BuildLabels()
        {
            List<T3> labels = new List<T3>();
            foreach (IPointView2 pointView in _owner._filterPointViews())
            {
                T3 label = CreateLabel(pointView);
                if (label != null)
                {
                    ArrayExtensions.Append(labels, new T3[] { label });
                    pointView._dataLabelView(label);
                }
            }
            return labels;
        }

        /// <summary>
        /// Each label lays itself out on its own, with no shared layout across labels.
        /// </summary>
        protected override void LayoutLabels(IChartRenderer renderer, IRenderContext context)
        {
            foreach (T3 label in labelViews)
            {
                label._layoutLabel(renderer, context);
            }
        }
    }

    /// <summary>
    /// Label view for one data point, resolving its text, fill and line styles through a chain of
    /// option levels and drawing an optional connecting line.
    /// </summary>
    internal abstract class DataLabelViewBase2<T0, T1> :
        ChartTextLabel<T0, T1>,
        IDataPointLabelView,
        IView,
        IInterfaceQueryable,
        IRenderable,
        IHitTestable,
        IChartElement3,
        IChartElement2,
        ILabelView,
        IRotatableLabelView,
        ITextLabelView,
        ITextElement
        where T0 : IPointView2
        where T1 : DataLabelModel
    {
        /// <summary>
        /// Built once by GetOrCreateDefaultStyle and reused for every later style build.
        /// </summary>
        private IStyle2 defaultStyle;
        /// <summary>
        /// Set by _layout only when both end points exist; while it is null no connecting line is
        /// drawn.
        /// </summary>
        private ILineShape connectingLine;
        protected readonly T0 pointView;

        public DataLabelViewBase2(T0 point, ITextContent content, T1 options) : base(point, content, options)
        {
            pointView = point;
        }

        /// <summary>
        /// Falls back to 32 when the label options set no maximum width.
        /// </summary>
        public double maxWidth
        {
            get
            {
                double? width = LabelOptions.maxWidth;
                if (width.HasValue)
                {
                    return width.Value;
                }
                return 32;
            }
        }

        /// <summary>
        /// Takes the first overflow setting found in the point's text option, the label options,
        /// the plot config and the global config, in that order, and defaults to none.
        /// </summary>
        protected override TextOverflow _textOverflow()
        {
            TextStyleOption textStyle = pointView._getTextOption().textStyle;
            TextOverflow? overflow = textStyle == null ? null : textStyle.overflow;
            if (!overflow.HasValue && LabelOptions.textStyle != null)
            {
                overflow = LabelOptions.textStyle.overflow;
            }
            IPlotDefinition plotDefinition = pointView._getPlotDefinition();
            if (!overflow.HasValue && plotDefinition._plotConfigOption.textStyle != null)
            {
                overflow = plotDefinition._plotConfigOption.textStyle.overflow;
            }
            if (!overflow.HasValue && plotDefinition._getDvConfigOption().textStyle != null)
            {
                overflow = plotDefinition._getDvConfigOption().textStyle.overflow;
            }
            return EnumHelper._toNonNullEnum<TextOverflow>(overflow, TextOverflow.none);
        }

        /// <summary>
        /// Uses the same lookup order as the overflow setting, but returns null when no level sets
        /// an alignment.
        /// </summary>
        protected override HAlign? GetTextAlignment()
        {
            TextStyleOption textStyle = pointView._getTextOption().textStyle;
            HAlign? alignment = textStyle == null ? null : textStyle.alignment;
            if (!alignment.HasValue && LabelOptions.textStyle != null)
            {
                alignment = LabelOptions.textStyle.alignment;
            }
            IPlotDefinition plotDefinition = pointView._getPlotDefinition();
            if (!alignment.HasValue && plotDefinition._plotConfigOption.textStyle != null)
            {
                alignment = plotDefinition._plotConfigOption.textStyle.alignment;
            }
            if (!alignment.HasValue && plotDefinition._getDvConfigOption().textStyle != null)
            {
                alignment = plotDefinition._getDvConfigOption().textStyle.alignment;
            }
            return alignment;
        }

        /// <summary>
        /// Text settings start from the default style and are layered global, plot, then point;
        /// fill is reset to none before the global, plot area and point fills; the stroke starts
        /// from the default border and the point color before the line options are applied.
        /// </summary>
        protected override IStyle2 CreateTextStyle()
        {
            IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            StyleBuilder._applyAllStyle(style, GetOrCreateDefaultStyle());
            ChartStyleConverter._applyTextStyleOption(style, pointView._getPlotDefinition()._getDvConfigOption().textStyle);
            ChartStyleConverter._applyTextStyleOption(style, pointView._getPlotDefinition()._plotConfigOption.textStyle);
            ChartStyleConverter._applyTextStyleOption(style, pointView._getTextOption().textStyle);
            ChartStyleConverter._applyTextStyleOption(style, pointView._getTextOption().textStyle);
            StyleBuilder._applyFill(style, ChartColor._none());
            ChartStyleConverter._applyFillStyleFromStyleOption(style, pointView._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyFillStyleFromStyleOption(style, pointView._getPlotDefinition()._getPlotAreaOption().style);
            ChartStyleConverter._applyFillStyleFromStyleOption(style, pointView._getTextOption().style);
            StyleBuilder._applyStyle(style, ChartDefaults._defaultBorderStyle());
            StyleBuilder._applyStroke(style, GetTextFormat());
            ChartStyleConverter._applyLineStyleFromStyleOption(style, pointView._getPlotDefinition()._getDvConfigOption().style);
            ChartStyleConverter._applyLineStyleFromStyleOption(style, pointView._getPlotDefinition()._getPlotAreaOption().style);
            ChartStyleConverter._applyLineStyleFromStyleOption(style, LabelOptions.style);
            return style;
        }

        /// <summary>
        /// The point's color is used both as the label stroke and as the fallback color of the
        /// connecting line.
        /// </summary>
        protected override IColor GetTextFormat()
        {
            return pointView._getPointColor();
        }

        protected IStyle2 GetOrCreateDefaultStyle()
        {
            if (defaultStyle == null)
            {
                defaultStyle = GetDefaultStyle();
            }
            return defaultStyle;
        }

        protected virtual IStyle2 GetDefaultStyle()
        {
            return StyleBuilder._buildTextStyle(null, null, "Arial", "#000000");
        }

        /// <summary>
        /// Defaults to inBase when the label options set no position.
        /// </summary>
        public TextPosition _position()
        {
            return LabelOptions.position ?? TextPosition.inBase;
        }

        /// <summary>
        /// Defaults to center when the label options set no line position.
        /// </summary>
        public LinePosition _linePosition()
        {
            LinePosition? linePosition = LabelOptions.linePosition;
            return linePosition ?? LinePosition.center;
        }

        /// <summary>
        /// The connecting line is drawn before the text so the text paints over it, and only when
        /// there is text.
        /// </summary>
        protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
        {
            if (__text != null)
            {
                DrawConnectingLines(renderer, context);
            }
            base.RenderContent(renderer, context);
        }

        /// <summary>
        /// Needs both a connecting line style in the options and a line built during layout.
        /// </summary>
        protected virtual void DrawConnectingLines(IChartRenderer renderer, IRenderContext context)
        {
            if (LabelOptions.connectingLineStyle == null || connectingLine == null)
            {
                return;
            }
            renderer.drawGroup("labels-group", null, null, new ChartViewAction(DrawConnectingLine));
        }

        /// <summary>
        /// When the style option sets no stroke, the point color is used so the line still shows.
        /// </summary>
        protected void ApplyConnectingLineStyle(IChartRenderer renderer)
        {
            StyleOption lineStyle = LabelOptions.connectingLineStyle;
            if (lineStyle != null)
            {
                IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
                ChartStyleConverter._applyLineStyleFromStyleOption(style, lineStyle);
                if (style.stroke == null)
                {
                    style.stroke = GetTextFormat();
                }
                StyleBuilder._applyStyle(renderer, style);
            }
        }

        public IPointView2 _getPointView()
        {
            return pointView;
        }

        /// <summary>
        /// With an angle set, the text is rotated about its center, and the end point moves to
        /// where the segment from the start point to the rotated rectangle's center crosses an
        /// edge; the modulo closes the shape, so with four corners i=3 pairs with corner 0.
        /// </summary>
        public override void _layout(IChartRenderer renderer, IRectangle bounds, IRenderContext context)
        {
            base._layout(renderer, bounds, context);
            if (_startPoint != null && _endPoint != null)
            {
                double? angle = LabelOptions.angle;
                if (angle.HasValue)
                {
                    angle = HashHelper._degreeToRadian(angle.Value);
                    _setTextAngle(angle);
                    _setTextLocation(_textView()._getRectangle().center);
                    RotatedRectangle rectangle = _rotatedRectangle();
                    List<IPoint2> points = rectangle.points;
                    IPoint2 center = rectangle.center;
                    IPoint2 intersection = null;
                    for (int i = 0; i < points.Count; i += 1)
                    {
                        int next = (i + 1) % points.Count;
                        intersection = GeometryHelper2.getSegmentsIntersection(ArrayExtensions.Get(points, i), ArrayExtensions.Get(points, next), _startPoint, center);
                        if (intersection != null)
                        {
                            break;
                        }
                    }
                    // When no edge is crossed, the end point becomes null and the check below
                    // builds no line.
                    _endPoint = intersection;
                }
            }
            if (_startPoint != null && _endPoint != null)
            {
                connectingLine = new LineShape(_startPoint.x, _startPoint.y, _endPoint.x, _endPoint.y, BuildConnectingLineStyle(), null, null);
            }
        }

        private IStyle2 BuildConnectingLineStyle()
        {
            IStyle2 style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
            style.stroke = GetTextFormat();
            // The width starts at 0, so the connecting line style option supplies any real width.
            style.strokeWidth = 0;
            ChartStyleConverter._applyLineStyleFromStyleOption(style, LabelOptions.connectingLineStyle);
            return style;
        }

        private void DrawConnectingLine(IChartRenderer renderer)
        {
            connectingLine.Draw(renderer);
        }
    }

    /// <summary>
    /// Label view set whose labels come from each point view and whose layout and drawing use
    /// plugin-resolved helpers.
    /// </summary>
    internal class DataLabelsView<T0, T1, T2> : LabelBuilderBase<T0, T1, T2, ILabelView>
        where T0 : IPlotView
        where T1 : ILabelTemplate
        where T2 : IDataLabelDefinition, IDataSource<T1>
    {
        public DataLabelsView(T0 plotView, T2 definition) : base(plotView, definition)
        {
        }

        protected override ILabelView CreateLabel(IPointView2 pointView)
        {
            // The text option is passed only when it is a DataLabelModel; otherwise the point gets
            // null.
            return pointView._createDataLabelView(pointView._getTextOption() as DataLabelModel);
        }

        /// <summary>
        /// The layout list is chosen from the registry using the plot config's plugins and the
        /// plot's plugin collection.
        /// </summary>
        private IDataLabelLayoutList GetDataLabelLayout()
        {
            IPlotDefinition plotDefinition = _owner._getPlotDefinition();
            return DataLabelLayoutRegistry._builders()._nativeDataLabelLayout(_owner, plotDefinition._plotConfigOption.plugins, plotDefinition._pluginCollection);
        }

        protected override void LayoutLabels(IChartRenderer renderer, IRenderContext context)
        {
            IDataLabelLayoutList layout = GetDataLabelLayout();
            // When no layout is found the labels keep the positions they already have.
            if (layout != null)
            {
                layout._layoutDataLabelViewList(renderer, labelViews, context);
            }
        }

        /// <summary>
        /// Layout runs again on every render, then overlap is applied, and all labels, including
        /// flagged ones, are passed to the plot's renderer to draw.
        /// </summary>
        protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
        {
            if (context._renderLabel)
            {
                LayoutLabels(renderer, context);
                GetOverlapResolver()._applyOverlap(this);
                T0 plotView = _owner;
                plotView._getDataLabelsRender()._render(renderer, labelViews, context);
            }
        }
    }

    internal class ChartDefinitionBuilderRegistry : PluginModelResolver<IChartDefinitionBuilder>
    {
        /// <summary>
        /// Created on the first call to _buildInDvDefinitionBuilders and shared by every caller
        /// afterwards.
        /// </summary>
        private static ChartDefinitionBuilderRegistry instance;

        public const string _pluginType = "Dv";

        /// <summary>
        /// Synchronized so that callers racing on the first call all get the same instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static ChartDefinitionBuilderRegistry _buildInDvDefinitionBuilders()
        {
            if (instance == null)
            {
                instance = new ChartDefinitionBuilderRegistry(new List<IChartDefinitionBuilder>(), "dv");
            }
            return instance;
        }

        public ChartDefinitionBuilderRegistry(List<IChartDefinitionBuilder> builders, string pluginType) : base(builders, pluginType)
        {
        }

        /// <summary>
        /// Plugins that are not definition builders give null.
        /// </summary>
        protected override IChartDefinitionBuilder CreateModel(IPluginInfo plugin)
        {
            return plugin as IChartDefinitionBuilder;
        }

        /// <summary>
        /// Builders are tried in the resolved order and the first non-null definition wins; null is
        /// returned when no builder produces one.
        /// </summary>
        public IChartDefinition _dvDefinition(IChartData2 data, IDataSourceCollection dataSources, IImageInfoBuilder imageInfoBuilder, List<IPlugin> plugins, PluginRegistry registry)
        {
            foreach (OrderedOption<IChartDefinitionBuilder> option in ResolveOptions(plugins, registry))
            {
                IChartDefinition definition = option.Item._buildDvDefinition(data, dataSources, registry, imageInfoBuilder);
                if (definition != null)
                {
                    return definition;
                }
            }
            return null;
        }
    }
}
