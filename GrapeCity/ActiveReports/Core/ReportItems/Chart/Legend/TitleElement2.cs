/*
 * Resolves, measures, lays out, draws and hit-tests a chart title, and supplies the classes that
 * turn plot and axis options into plot area definitions and views. TitleElement2 merges title
 * options over chart-level options and caches the merged text style and one text label view. It
 * resolves width and height before base measurement; MeasureDefault, OnLayoutComplete,
 * RenderContent and _hitTest all go through that same cached view. LayoutDefinitionBase builds its
 * plot area definitions on first traversal, and LayoutViewBase turns each definition into a
 * cached, disposable view. The definition classes forward palette, value-colour, symbol and config
 * lookups to the object returned by `layout`. LayoutBuilderRegistry asks plugin builders in turn
 * and falls back to a DefaultChartLayout.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Chart title element: measures, lays out, renders and hit-tests the title text.
    /// </summary>
    internal class TitleElement2 : BorderedChartItem<IChartView>, HeaderView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IBoundable, IMeasurable, ILayoutable, ITitleElement, IShapesContainer
    {
        /// <summary>
        /// Assigned only in GetOrCreateLayout and never cleared in this class. Measuring, layout,
        /// rendering and hit testing therefore share one view, whose title text and style were
        /// captured on first use.
        /// </summary>
        private ITextView textLayout;
        /// <summary>
        /// Merged title text style, built once by GetTextStyle; later changes to either text style
        /// option are not picked up.
        /// </summary>
        private IStyle2 titleTextStyle;
        /// <summary>
        /// Header options that supply the title text, padding, alignments, text style, border style
        /// and the width, height and maxHeight size options.
        /// </summary>
        protected readonly IHeader elementOptions;

        public TitleElement2(IChartView owner, IHeader options) : base(owner)
        {
            elementOptions = options;
        }

        /// <summary>
        /// Returns the chart configuration options of the owner.
        /// </summary>
        protected IChartConfig GetConfigOption()
        {
            // Read through the owner's definition on every call rather than cached, so every
            // fallback lookup sees the owner's current config.
            return _owner._getDefinition()._dvConfigOption;
        }

        /// <inheritdoc/>
        public IShape _shape()
        {
            // Centred on the element rectangle with the same width and height; the angle is read
            // from EmbeddedArrays.GetDouble(0). _getRectangle is called once per argument.
            return new RotatedRectangle(_getRectangle().center.x, _getRectangle().center.y, _getRectangle().width, _getRectangle().height, EmbeddedArrays.GetDouble(0));
        }

        private string GetTitle()
        {
            return elementOptions.title;
        }

        /// <inheritdoc/>
        protected override string GetGroupName()
        {
            return "";
        }

        /// <summary>
        /// Returns the text overflow of the title, falling back to the chart's text style.
        /// </summary>
        public GrapeCity.DataVisualization.Options.TextOverflow _textOverflow()
        {
            // Title-level overflow wins. The chart-level text style is consulted only when the
            // title has no text style or its overflow is null.
            var overflow = elementOptions.textStyle == null ? default(GrapeCity.DataVisualization.Options.TextOverflow?) : elementOptions.textStyle.overflow;

            if ((overflow == null))
            {
                if ((GetConfigOption().textStyle != null))
                {
                    overflow = GetConfigOption().textStyle.overflow;
                }
            }

            // When neither level sets an overflow, _toNonNullEnum substitutes the value cast from
            // EmbeddedArrays.GetInt(2), so the result is never null.
            return EnumHelper._toNonNullEnum<GrapeCity.DataVisualization.Options.TextOverflow>(overflow, (GrapeCity.DataVisualization.Options.TextOverflow)EmbeddedArrays.GetInt(2));
        }

        private GrapeCity.DataVisualization.Options.HAlign? GetTextAlignment()
        {
            // Same precedence as _textOverflow, but with no default: if neither level sets an
            // alignment, null is returned and passed on to TextLabelShape as is.
            var alignment = elementOptions.textStyle == null ? default(GrapeCity.DataVisualization.Options.HAlign?) : elementOptions.textStyle.alignment;

            if ((alignment == null))
            {
                if ((GetConfigOption().textStyle != null))
                {
                    alignment = GetConfigOption().textStyle.alignment;
                }
            }

            return alignment;
        }

        private IStyle2 GetTextStyle()
        {
            if ((titleTextStyle == null))
            {
                // The style starts with every field unset. The chart-level text style is applied
                // first and the title's second, so any field the title sets overrides the chart
                // value. For example, a chart font size of 12 and a title font size of 16 give 16.
                IStyle2 style = StyleBuilder._buildStyle(default(System.Double?), null, default(System.Double?), null, default(System.Double?), null, default(System.Boolean?));
                ChartStyleConverter._applyTextStyleOption(style, GetConfigOption().textStyle);
                ChartStyleConverter._applyTextStyleOption(style, elementOptions.textStyle);
                titleTextStyle = style;
            }

            return titleTextStyle;
        }

        /// <summary>
        /// Returns the text view of the title, creating it on first use.
        /// </summary>
        protected ITextView GetOrCreateLayout()
        {
            if ((textLayout == null))
            {
                // Horizontal and vertical alignment come straight from the options, while the text
                // alignment and overflow go through the chart-level fallback.
                textLayout = new TextLabelShape(this, GetTitle(), _textOverflow(), elementOptions.padding, elementOptions.hAlign, elementOptions.vAlign, GetTextStyle(), null, GetTextAlignment(), null);
            }

            return textLayout;
        }

        /// <summary>
        /// Measures the title within the available size, honouring the width, height and maximum height options.
        /// </summary>
        public override IMeasureResult _measure(IChartRenderer renderer, ISize availableSize)
        {
            // Without a width option, or with an option type matching none of the branches, the
            // title is measured at the full available width.
            double width = availableSize.width;
            bool autoWidth = false;
            ValueOption widthOption = elementOptions.width;

            if ((widthOption != null))
            {
                // Auto width applies only when this type's value equals the default
                // HeaderFooterWidthOptionType. Any other value leaves width at the available width
                // and autoWidth false.
                if ((int)widthOption.Type == EmbeddedArrays.GetInt(19))
                {
                    if (EnumHelper._equalWithEnum<GrapeCity.DataVisualization.Options.HeaderFooterWidthOptionType>(widthOption.value, default(GrapeCity.DataVisualization.Options.HeaderFooterWidthOptionType)))
                    {
                        width = EmbeddedArrays.GetDouble(31);
                        autoWidth = true;
                    }
                }
                else if ((int)widthOption.Type == EmbeddedArrays.GetInt(14))
                {
                    // Absolute width: the option value is used directly, whatever the available
                    // width.
                    width = (double)widthOption.value;
                }
                else if ((int)widthOption.Type == EmbeddedArrays.GetInt(2))
                {
                    // Relative width: for example, a value of 0.5 with 400 available gives a width
                    // of 200.
                    width = (double)widthOption.value * availableSize.width;
                }
            }

            ValueOption maxHeightOption = elementOptions.maxHeight;
            double height = availableSize.height;
            // Starting cap taken from the embedded table. The final clamp compares the measured
            // height against it unless a maxHeight option replaces it.
            double maxHeight = EmbeddedArrays.GetDouble(31);
            bool fixedHeight = false;
            ValueOption heightOption = elementOptions.height;
            bool heightApplied = false;

            // The height option is read only when no maxHeight option exists. When both are set,
            // maxHeight takes precedence and height is ignored.
            if ((maxHeightOption == null) && (heightOption != null))
            {
                if ((int)heightOption.Type == EmbeddedArrays.GetInt(2))
                {
                    // Relative height: for example, 0.25 of an available height of 200 gives 50,
                    // and the result is later forced to 50.
                    height = (double)heightOption.value * availableSize.height;
                    fixedHeight = true;
                    heightApplied = true;
                }
                else if ((int)heightOption.Type == EmbeddedArrays.GetInt(14))
                {
                    height = (double)heightOption.value;
                    fixedHeight = true;
                    heightApplied = true;
                }
                else
                {
                    // Any other height type leaves the available height unforced; it only marks
                    // the height as handled.
                    heightApplied = true;
                }
            }

            // Because heightApplied can only be set when maxHeightOption is null, this branch runs
            // whenever a maxHeight option exists.
            if (!heightApplied && (maxHeightOption != null))
            {
                if ((int)maxHeightOption.Type == EmbeddedArrays.GetInt(2))
                {
                    // The value serves both as the measuring height and as the cap. For example,
                    // 0.3 of 200 measures within 60 and clamps the result to 60.
                    height = maxHeight = (double)maxHeightOption.value * availableSize.height;
                }
                else if ((int)maxHeightOption.Type == EmbeddedArrays.GetInt(14))
                {
                    height = maxHeight = (double)maxHeightOption.value;
                }
            }

            // Width and height resolved above are passed to the base class measurement as the
            // available size.
            var result = base._measure(renderer, GeometryFactory.buildSize(width, height));

            // Unless width is automatic, the reported width is replaced by the resolved width, so
            // fixed and relative widths ignore the text's own measured width.
            if ((!autoWidth))
            {
                result.Size.width = width;
            }

            // The cap is checked first: a fixed height is applied only when the measured height is
            // within the cap. For example, with a fixed height of 50 and a measured height of 30,
            // the result becomes 50.
            if ((result.Size.height > maxHeight))
            {
                result.Size.height = maxHeight;
            }
            else if ((fixedHeight))
            {
                result.Size.height = height;
            }

            return result;
        }

        /// <inheritdoc/>
        protected override IMeasureResult MeasureDefault(IChartRenderer renderer, ISize availableSize)
        {
            // Measurement of the content is the text view's own measurement at the given size.
            return GetOrCreateLayout()._measure(renderer, availableSize);
        }

        /// <inheritdoc/>
        protected override void OnLayoutComplete(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            // The text view is positioned inside the rectangle handed over once layout finishes.
            GetOrCreateLayout()._layout(renderer, rect, context);
        }

        /// <summary>
        /// Renders the title text, clipped to the element bounds when drawn on its own layer.
        /// </summary>
        protected override void RenderContent(IChartRenderer renderer, IRectangle rect, IRenderContext context)
        {
            // When the current z-level is not the element's, the text is drawn directly with no
            // clip region.
            if ((_zLevel != context._currentZLevel))
            {
                GetOrCreateLayout()._render(renderer, context);
                return;
            }

            IRectangle bounds = _getRectangle().clone();
            // The clip region is built from a copy of the element rectangle taken at render time.
            IShapeRegion region = RegionBuilder.defaultRegionBuilder.buildRectangleRegion(new System.Nullable<double>(bounds.left), new System.Nullable<double>(bounds.top), new System.Nullable<double>(bounds.width), new System.Nullable<double>(bounds.height));
            // The text is drawn through the group's renderer, so drawing stays inside the clip
            // region.
            renderer.drawGroup(null, region, null, new ChartViewAction(groupRenderer => GetOrCreateLayout()._render(groupRenderer, context)));
        }

        /// <inheritdoc/>
        public override IHitTestResult _hitTest(IPoint2 point, int layer, IPredicate<IHitTestResult> predicate)
        {
            // Only the element's own layer is tested. Any other layer returns null without
            // consulting the base class.
            if ((_zLevel != layer))
            {
                return null;
            }

            // The text view's rectangle is tested, not the element rectangle. If it is null or
            // misses the point, the base class hit test decides.
            IRectangle bounds = GetOrCreateLayout()._getRectangle();

            if ((bounds != null))
            {
                if ((bounds.contains(point)))
                {
                    // Reports element type 1, the same value ElementKind returns, with this
                    // element as both the view and the element.
                    IHitTestResult result = new ChartPointElement(point, this, this, (GrapeCity.DataVisualization.Options.ElementType)1, null);

                    // A rejected hit returns null rather than falling through to the base class
                    // hit test.
                    if ((predicate != null && !predicate.predicate(result)))
                    {
                        return null;
                    }

                    return result;
                }
            }

            return base._hitTest(point, layer, predicate);
        }

        /// <summary>
        /// Returns the border and fill style of the title, building it on first use.
        /// </summary>
        protected override IStyle2 _getStyle()
        {
            // Built once in this order: default border, no fill, chart-level style, then title
            // style. Each later step overrides fields an earlier one set.
            if ((Style == null))
            {
                Style = StyleBuilder._buildStyle(default(System.Double?), null, default(System.Double?), null, default(System.Double?), null, default(System.Boolean?));
                StyleBuilder._applyStyle(Style, ChartDefaults._defaultBorderStyle());
                StyleBuilder._applyFill(Style, ChartColor._none());
                ChartStyleConverter._applyStyleOption(Style, GetConfigOption().style);
                ChartStyleConverter._applyStyleOption(Style, elementOptions.style);
            }

            return Style;
        }

        /// <inheritdoc/>
        public string title
        {
            get
            {
                return GetTitle();
            }
        }

        /// <inheritdoc/>
        public System.Collections.Generic.List<IShape> shapes
        {
            get
            {
                // A new list holding a freshly built shape is returned on every call, so callers
                // never share the list.
                return new System.Collections.Generic.List<IShape>()
                {
                    _shape()
                };
            }
        }

        /// <inheritdoc/>
        public GrapeCity.DataVisualization.Options.ElementType ElementKind
        {
            get
            {
                return (GrapeCity.DataVisualization.Options.ElementType)1;
            }
        }

        /// <inheritdoc/>
        public IChartElement3 parent
        {
            get
            {
                return _owner;
            }
        }

        /// <inheritdoc/>
        public override IInterfaceQueryable queryInterface(string interfaceId)
        {
            // The identifiers come from the resource table. A match returns this element itself;
            // any other identifier is left to the base class.
            if (interfaceId == ResourceStrings.LookupString("", 58298)
                || interfaceId == ResourceStrings.LookupString("", 59193)
                || interfaceId == ResourceStrings.LookupString("", 58558)
                || interfaceId == ResourceStrings.LookupString("", 59684)
                || interfaceId == ResourceStrings.LookupString("", 61156))
            {
                return this;
            }

            return base.queryInterface(interfaceId);
        }
    }

    /// <summary>
    /// Base class of layout definitions built from plot and axis options.
    /// </summary>
    /// <typeparam name="T0">Type of the owning definition.</typeparam>
    internal abstract class LayoutDefinitionBase<T0> : ChartElementBase<T0>, ILayoutDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost where T0 : IPluginHost, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
    {
        /// <summary>
        /// Built on the first traversal and never rebuilt, so later traversals reuse the same
        /// definition instances.
        /// </summary>
        private System.Collections.Generic.List<IPlotAreaDefinition> layoutDefinitions;
        private System.Collections.Generic.List<PlotConfig3> plotOptions;
        private System.Collections.Generic.List<IAxis2> axisOptions;

        /// <inheritdoc/>
        public abstract IDataSchema _findDataSchema(string name);
        /// <inheritdoc/>
        public abstract IChartConfig _getDvConfigOption();
        /// <inheritdoc/>
        public abstract PlotAreaConfig _getPlotAreaOption();
        /// <inheritdoc/>
        public abstract ILegendOptionPickPolicy _getLegendOptionPickPolicy();

        /// <summary>
        /// The lists are stored by reference, so the caller's later edits to them are visible until
        /// the definitions are built.
        /// </summary>
        public LayoutDefinitionBase(T0 owner, System.Collections.Generic.List<PlotConfig3> plots, System.Collections.Generic.List<IAxis2> axes) : base(owner)
        {
            _plotOptions = plots;
            _axisOptions = axes;
        }

        /// <summary>
        /// Plot Options
        /// </summary>
        public System.Collections.Generic.List<PlotConfig3> _plotOptions
        {
            get
            {
                return plotOptions;
            }
            private set
            {
                plotOptions = value;
            }
        }

        /// <summary>
        /// Axis Options
        /// </summary>
        public System.Collections.Generic.List<IAxis2> _axisOptions
        {
            get
            {
                return axisOptions;
            }
            private set
            {
                axisOptions = value;
            }
        }

        /// <summary>
        /// Calls the action for every plot area definition, building the list on first use.
        /// </summary>
        public void _traverseLayoutDefinition(PluginAction<IPlotAreaDefinition> action)
        {
            if ((layoutDefinitions == null))
            {
                // The builder gets this object as owner along with the stored plot and axis lists.
                layoutDefinitions = LayoutDefinitionListBuilder.__layoutDefinitionListBuilder._buildLayoutDefinitions(this, _plotOptions, _axisOptions);
            }

            // The action is called for each definition in list order. Adding to or removing from
            // this list inside the action makes the list enumerator throw.
            using (System.Collections.Generic.List<IPlotAreaDefinition>.Enumerator enumerator = layoutDefinitions.GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IPlotAreaDefinition definition = enumerator.Current;
                    action(definition);
                }
            }
        }

        /// <inheritdoc/>
        public IPaletteColorProvider _getPaletteColorProvider()
        {
            // Palette, value-colour and symbol lookups are forwarded unchanged to the object
            // returned by `layout`, typed as T0.
            T0 owner = layout;
            return owner._getPaletteColorProvider();
        }

        /// <inheritdoc/>
        public IValueColorProvider _getValueColorProvider()
        {
            T0 owner = layout;
            return owner._getValueColorProvider();
        }

        /// <inheritdoc/>
        public ISymbolDefinitionCollection _getSymbolDefinitionProvider()
        {
            T0 owner = layout;
            return owner._getSymbolDefinitionProvider();
        }
    }

    /// <summary>
    /// Layout definition that delegates its options to a plot area definition.
    /// </summary>
    internal class DefaultLayoutDefinition : LayoutDefinitionBase<IPlotAreaDefinition>
    {
        public DefaultLayoutDefinition(IPlotAreaDefinition owner, System.Collections.Generic.List<PlotConfig3> plots, System.Collections.Generic.List<IAxis2> axes) : base(owner, plots, axes)
        {
        }

        /// <inheritdoc/>
        public override IDataSchema _findDataSchema(string name)
        {
            // Each of the four abstract lookups is forwarded to the owning plot area definition,
            // so a nested layout answers with its owner's schema, config, plot area options and
            // legend policy.
            return layout._findDataSchema(name);
        }

        /// <inheritdoc/>
        public override IChartConfig _getDvConfigOption()
        {
            return layout._getDvConfigOption();
        }

        /// <inheritdoc/>
        public override PlotAreaConfig _getPlotAreaOption()
        {
            return layout._getPlotAreaOption();
        }

        /// <inheritdoc/>
        public override ILegendOptionPickPolicy _getLegendOptionPickPolicy()
        {
            return layout._getLegendOptionPickPolicy();
        }
    }

    /// <summary>
    /// Base class of views that hold the plot area views of a layout definition.
    /// </summary>
    /// <typeparam name="T0">Type of the owning view.</typeparam>
    /// <typeparam name="T1">Type of the layout definition.</typeparam>
    internal abstract class LayoutViewBase<T0, T1> : BorderedChartItem<T0>, ILayoutRootView, IView, IInterfaceQueryable, ICoordinateSystemLayout, IHitTestable, IBoundable, ILayoutable, IIdentifiableView, IDisposableResource where T0 : IView where T1 : ILayoutDefinition
    {
        /// <summary>
        /// Built on first request by _getLayoutViews and disposed by dispose; never rebuilt in this
        /// class.
        /// </summary>
        private System.Collections.Generic.List<IPlotAreaView> layoutViews;
        protected T1 layoutDefinitionSource;

        /// <inheritdoc/>
        public abstract IChartPlot _getPlotAreaView();
        /// <inheritdoc/>
        public abstract string Id();

        public LayoutViewBase(T0 owner, T1 layoutDefinition) : base(owner)
        {
            layoutDefinitionSource = layoutDefinition;
        }

        /// <summary>
        /// Layout Data
        /// </summary>
        public virtual void _layoutData()
        {
            // Going through _getLayoutViews builds the views first if they do not exist yet.
            using (System.Collections.Generic.List<IPlotAreaView>.Enumerator enumerator = _getLayoutViews().GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    enumerator.Current._layoutData();
                }
            }
        }

        /// <summary>
        /// Creates a view for every plot area definition of the layout.
        /// </summary>
        protected System.Collections.Generic.List<IPlotAreaView> BuildLayoutViews()
        {
            var views = new System.Collections.Generic.List<IPlotAreaView>();
            // The traversal also builds the layout's plot area definitions on first use. Views are
            // collected in definition order, and a definition whose view is null is skipped.
            layoutDefinitionSource._traverseLayoutDefinition(new PluginAction<IPlotAreaDefinition>(definition =>
            {
                IPlotAreaView view = CreateView(definition);

                if ((view != null))
                {
                    ArrayExtensions.Append<IPlotAreaView>(views, new IPlotAreaView[] { view });
                }
            }));
            return views;
        }

        /// <summary>
        /// Creates the view of a plot area definition.
        /// </summary>
        protected IPlotAreaView CreateView(IPlotAreaDefinition definition)
        {
            // The definition receives this view as its owner.
            return definition._createView(this);
        }

        /// <inheritdoc/>
        public System.Collections.Generic.List<IPlotAreaView> _getLayoutViews()
        {
            if ((layoutViews == null))
            {
                layoutViews = BuildLayoutViews();
            }

            return layoutViews;
        }

        /// <summary>
        /// Disposes the created plot area views.
        /// </summary>
        public virtual void dispose()
        {
            // Views that were never built are not created just to be disposed. The list is kept,
            // so a later call reaches the same views again.
            if ((layoutViews != null))
            {
                using (System.Collections.Generic.List<IPlotAreaView>.Enumerator enumerator = layoutViews.GetEnumerator())
                {
                    while (enumerator.MoveNext())
                    {
                        enumerator.Current.dispose();
                    }
                }
            }
        }
    }

    /// <summary>
    /// Base class of plot area definitions that take their options from the owner.
    /// </summary>
    /// <typeparam name="T0">Type of the owning definition.</typeparam>
    internal abstract class PlotDefinitionBase<T0> : ChartElementBase<T0>, IPlotAreaDefinition, IPluginHost, IPluginObjectProvider, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost where T0 : IPluginHost, IAxisSource, IAxisTarget, ILegendPickPolicyProvider, IPaletteColorProviderHost, IValueColorProviderHost, ISymbolDefinitionHost
    {
        private System.Collections.Generic.List<PlotConfig3> plotOptions;
        /// <inheritdoc/>
        public abstract void _traversePlotDefinition(PluginAction<IPlotDefinition> action);
        /// <inheritdoc/>
        public abstract IDataSchema _findDataSchema(string name);
        /// <inheritdoc/>
        public abstract IPlotAreaView _createView(ILayoutRootView owner);

        public PlotDefinitionBase(T0 owner, System.Collections.Generic.List<PlotConfig3> plots) : base(owner)
        {
            _plotOptions = plots;
        }

        /// <summary>
        /// Plot Options
        /// </summary>
        public System.Collections.Generic.List<PlotConfig3> _plotOptions
        {
            get
            {
                return plotOptions;
            }
            private set
            {
                plotOptions = value;
            }
        }

        /// <inheritdoc/>
        public IChartConfig _getDvConfigOption()
        {
            // Config, plot area, legend policy, palette, value-colour and symbol lookups are all
            // forwarded unchanged to the object returned by `layout`.
            T0 owner = layout;
            return owner._getDvConfigOption();
        }

        /// <inheritdoc/>
        public PlotAreaConfig _getPlotAreaOption()
        {
            T0 owner = layout;
            return owner._getPlotAreaOption();
        }

        /// <inheritdoc/>
        public ILegendOptionPickPolicy _getLegendOptionPickPolicy()
        {
            T0 owner = layout;
            return owner._getLegendOptionPickPolicy();
        }

        /// <inheritdoc/>
        public IPaletteColorProvider _getPaletteColorProvider()
        {
            T0 owner = layout;
            return owner._getPaletteColorProvider();
        }

        /// <inheritdoc/>
        public IValueColorProvider _getValueColorProvider()
        {
            T0 owner = layout;
            return owner._getValueColorProvider();
        }

        /// <inheritdoc/>
        public ISymbolDefinitionCollection _getSymbolDefinitionProvider()
        {
            T0 owner = layout;
            return owner._getSymbolDefinitionProvider();
        }
    }

    /// <summary>
    /// Registry of layout definition builders provided by plugins.
    /// </summary>
    internal class LayoutBuilderRegistry : PluginModelResolver<ILayoutDefinitionBuilder>
    {
        /// <summary>
        /// Shared registry created on first call to _defaultBuildInLayoutBuilders.
        /// </summary>
        private static LayoutBuilderRegistry defaultLayoutBuilders;
        public const string _pluginType = "Layout";

        /// <summary>
        /// Returns the shared registry of built-in layout builders.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
        public static LayoutBuilderRegistry _defaultBuildInLayoutBuilders()
        {
            if ((defaultLayoutBuilders == null))
            {
                defaultLayoutBuilders = new LayoutBuilderRegistry(new System.Collections.Generic.List<ILayoutDefinitionBuilder>(), "LayoutBuilders");
            }

            return defaultLayoutBuilders;
        }

        public LayoutBuilderRegistry(System.Collections.Generic.List<ILayoutDefinitionBuilder> builders, string pluginType) : base(builders, pluginType)
        {
        }

        /// <inheritdoc/>
        protected override ILayoutDefinitionBuilder CreateModel(IPluginInfo info)
        {
            // A plugin info object is used as the builder itself when it implements the builder
            // interface; otherwise no model is created.
            if (info is ILayoutDefinitionBuilder)
            {
                return info as ILayoutDefinitionBuilder;
            }

            return null;
        }

        /// <summary>
        /// Returns the layout definition of the first supported builder that creates one, or the default layout.
        /// </summary>
        public IPlotAreaDefinition _layoutDefinition(ILayoutDefinition owner, ITypedField field, System.Collections.Generic.List<PlotConfig3> plots, System.Collections.Generic.List<IAxis2> axes, System.Collections.Generic.List<IPlugin> plugins)
        {
            // Options are resolved from the passed plugins and the owner's plugin collection.
            // Builders are tried in the returned order, and the first non-null definition wins.
            using (System.Collections.Generic.List<OrderedOption<ILayoutDefinitionBuilder>>.Enumerator enumerator = ResolveOptions(plugins, owner._pluginCollection).GetEnumerator())
            {
                while (enumerator.MoveNext())
                {
                    IPlotAreaDefinition definition = enumerator.Current.Item._buildLayoutDefinition(owner, field, plots, axes);

                    if ((definition != null))
                    {
                        return definition;
                    }
                }
            }

            // Reached when no options resolve or every builder returns null; the default layout
            // receives the same owner and lists.
            return new DefaultChartLayout(owner, plots, axes, null);
        }
    }
}
