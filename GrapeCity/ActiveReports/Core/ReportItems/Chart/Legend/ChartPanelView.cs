/*
 * Lays out, draws and hit-tests a chart panel made of an optional header, an optional footer and a
 * list of plot areas, all built in the constructor from the chart definition's config. _layout
 * stores the panel rectangle and builds the border shape if needed. It then shrinks the area by
 * border width and padding, puts the header at the top centred, the footer at the bottom, and
 * hands the rest to the plot areas. _render draws the border and then each child, and _hitTest
 * searches plot areas, footer and header before the panel itself. _layout must run before _render,
 * because the rectangle starts as RectangleValue.ReadOnlyRect and the border shape is only created
 * during layout.
 */
using System;
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
	internal class ChartPanelView : IChartView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IBoundable, ILayoutable, IDisposableResource, IAnnotationTarget, IAnnotationHost, IChartLayoutOptions {
		private IStyle2 defaultStyle;
		private IRectangle rectangle;
		private TrackerRenderer widgetLayer;
		private IStyle2 borderStyle;
		private IRectangleShape borderShape;

		protected readonly IChartDefinition definition;
		protected readonly HeaderView headerView;
		protected readonly FooterView footerView;
		protected readonly List<IChartPlot> plotAreaViews;

		private ITransformMatrix transform = null;

		/// <summary>
		/// Header and footer views come back null unless their config has a non-empty title. Plot
		/// area views are created in config order, with ids "0", "1" and so on.
		/// </summary>
		public ChartPanelView(IChartDefinition a, ChartFooterViewFactory b, ChartHeaderViewFactory c) {
			this.definition = a;
			IChartConfig d = this.GetConfigOption();
			{
				this.headerView = this.CreateHeaderView(d, b);
				this.footerView = this.CreateFooterView(d, c);
				this.plotAreaViews = this.CreatePlotAreaViews(d.plotAreas, this.definition._plotOptions);
			}

			{
				this._visible = true;
				this._zLevel = 0;
				this._zIndex = 0;
			}
			{
				this.rectangle = RectangleValue.ReadOnlyRect;
			}
		}

		/// <summary>
		/// Built once and cached, so later changes to the config do not reach the default style.
		/// </summary>
		public IStyle2 _getDefaultStyle() {
			if (this.defaultStyle == null) {
				this.defaultStyle = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
				this.defaultStyle.fontSize = "16px";
				this.defaultStyle.fill = new ChartColor("#FFFFFF");
				this.defaultStyle.strokeWidth = 0;
				this.defaultStyle.stroke = new ChartColor("#000");
				this.defaultStyle.fontFamily = null;
				this.defaultStyle.textFill = "#000";
			}
			return this.defaultStyle;
		}

		public void _layoutData() {
			foreach (IChartPlot a in this.plotAreaViews) {
				a._layoutData();
			}
		}

		protected IChartConfig GetConfigOption() {
			return this.definition._dvConfigOption;
		}

		protected PaddingOption GetPadding() {
			return this.GetConfigOption().padding;
		}

		/// <summary>
		/// The contents get the rectangle left after border and padding are taken off, not the full
		/// panel bounds.
		/// </summary>
		protected void LayoutInset(IChartRenderer a, IRectangle b, IRenderContext c) {
			IRectangle d = this.InsetRectangle(b);
			this.LayoutContents(a, d, c);
		}

		/// <summary>
		/// The border is drawn only when the render pass is at this panel's z level. The contents
		/// are always handed on to RenderContents.
		/// </summary>
		protected void RenderDrawable(IChartRenderer a, IRenderContext b) {
			if (this.borderShape != null) {
				var c = this.borderShape;
				StyleBuilder._applyStyle(a, c._getStyle());
				a.beginTransform();
				if (this._zLevel == b._currentZLevel) {
					c.Draw(a);
				}
				a.restoreTransform();
			}
			this.RenderContents(a, this.InsetRectangle(this._getRectangle()), b);
		}

		/// <summary>
		/// d is the area still free. Each step below takes its share off d: the header from the
		/// top, the footer from the bottom, and the plot areas get whatever is left.
		/// </summary>
		protected void LayoutContents(IChartRenderer a, IRectangle b, IRenderContext c) {
			a.beginTransform();
			{
				this.ApplyStyles(a);
				b = b.clone();

				// Clamped so that padding or border larger than the panel cannot pass a negative
				// size to the measurements.
				if (b.width < 0) {
					b.width = 0;
				}
				if (b.height < 0) {
					b.height = 0;
				}

				IRectangle d = b.clone();

				{
					var e = this.headerView;
					if (e != null) {
						IMeasureResult g = e._measure(a, GeometryFactory.buildSize(b.width, b.height));
						// Centred horizontally: with d.left 0, d.width 400 and a header 100 wide,
						// the header starts at left 150.
						IRectangle h = GeometryFactory.buildRectangle(d.left + ((d.width - g.Size.width) / 2), d.top, g.Size.width, g.Size.height);
						e._layout(a, h, c);
						d.top += h.height;
						d.height -= h.height;
					}
				}

				{
					var f = this.footerView;
					if (f != null) {
						var i = d.clone();
						IMeasureResult j = f._measure(a, GeometryFactory.buildSize(b.width, b.height));
						{
							var l = i.width;
							{
								var k = this.GetConfigOption().footer.width;
								if (k != null) {
									if (k.Type == HeaderFooterWidthOptionType.Value) {
										// With width type Value, the footer uses its measured
										// width only when the value equals Auto. Otherwise it
										// keeps the full width.
										if (EnumHelper._equalWithEnum<HeaderFooterWidthOptionType>(k.value, HeaderFooterWidthOptionType.Auto)) {
											l = j.Size.width;
										}
									} else if (k.Type == HeaderFooterWidthOptionType.Absolute) {
										l = k.value;
									} else if (k.Type == HeaderFooterWidthOptionType.Percentage) {
										l = k.value * i.width;
									}
								}
							}
							// A narrower footer is centred: i.width 400 with a Percentage value of
							// 0.5 gives l 200, so left moves by 100 and width becomes 200.
							if (l < i.width) {
								i.left += (i.width - l) / 2;
								i.width = l;
							}
						}

						{
							{ // Calc Content width and height by footer.height and footer.maxHeight
								var m = this.GetConfigOption().footer.height;
								var n = this.GetConfigOption().footer.maxHeight;
								// maxHeight takes precedence and height is ignored when both are
								// set. For example, maxHeight Percentage 0.2 of b.height 500 gives
								// 100, which caps a measured height of 130 to 100. maxHeight only
								// lowers the measured height, while height replaces it outright.
								if (n != null) {
									double o = 0;
									if (n.Type == HeaderFooterWidthOptionType.Percentage) {
										o = n.value * b.height;
									} else if (n.Type == HeaderFooterWidthOptionType.Absolute) {
										o = n.value;
									}
									if (o < j.Size.height) {
										j.Size.height = o;
									}
								} else if (m != null) {
									if (m.Type == HeaderFooterWidthOptionType.Percentage) {
										j.Size.height = (m.value * b.height);
									} else if (m.Type == HeaderFooterWidthOptionType.Absolute) {
										j.Size.height = m.value;
									}
								}
							}
							if (j.Size.height > d.height) {
								j.Size.height = d.height; // 取小值
							}

							// The footer is anchored to the bottom of the remaining area. Its
							// height is then taken off d, so the plot areas sit above it.
							f._layout(a, GeometryFactory.buildRectangle(i.left, d.bottom - j.Size.height, i.width, j.Size.height), c);
							d.height -= j.Size.height;
						}
					}
				}

				{
					// The calculator is given the remaining area d. Each plot is then laid out in
					// the rectangle it reports afterwards.
					SeriesLayoutCalculator k = new SeriesLayoutCalculator(this.GetConfigOption().plotAreaLayout);
					k._analyse(this.plotAreaViews, d);
					foreach (IChartPlot l in this.plotAreaViews) {
						l._layout(a, l._getRectangle(), c);
					}
				}
			}
			a.restoreTransform();
		}

		/// <summary>
		/// Header, footer and plot areas are drawn in that order. The widget layer, if one was ever
		/// requested through _widgetLayer, is drawn last and outside the saved transform.
		/// </summary>
		protected void RenderContents(IChartRenderer a, IRectangle b, IRenderContext c) {
			a.beginTransform();
			{
				this.ApplyStyles(a);

				{
					var d = this.headerView;
					if (d != null) {
						d._render(a, c);
					}
				}

				{
					var e = this.footerView;
					if (e != null) {
						e._render(a, c);
					}
				}

				foreach (IChartPlot f in this.plotAreaViews) {
					f._render(a, c);
				}
			}
			a.restoreTransform();
			if (this.widgetLayer != null) {
				this.widgetLayer.render(a);
			}
		}

		/// <summary>
		/// The default style is applied as a clone, and the config style and then the text style
		/// are layered over it.
		/// </summary>
		protected void ApplyStyles(IChartRenderer a) {
			IStyle2 b = StyleCloner._styleCloneMaker._cloneOf(this._getDefaultStyle());
			StyleBuilder._applyAllStyle(a, b);
			ChartStyleConverter._applyStyleOption(a, this.GetConfigOption().style);

			ChartStyleConverter._applyTextStyleOption(a, this.GetConfigOption().textStyle);
		}

		/// <summary>
		/// For example, a stroke width of 2 shrinks the rectangle through inflate(-2, -2). Padding
		/// left 10 and right 10 then moves left by 10 and reduces width by 20. Null padding sides
		/// count as 0.
		/// </summary>
		protected IRectangle InsetRectangle(IRectangle a) {
			IRectangle b = a.clone();
			{
				var c = this.GetBorderStyle().strokeWidth;
				if (c != null) {
					double d = 0;
					if (c > d) {
						b.inflate(-(double)c, -(double)c);
					}
				}
			}

			{
				var e = this.GetPadding();
				if (e != null) {
					double f = e.left != null ? e.left.value : 0, g = e.top != null ? e.top.value : 0, h = e.right != null ? e.right.value : 0, i = e.bottom != null ? e.bottom.value : 0;
					b = GeometryFactory.buildRectangle(b.left + f, b.top + g, b.width - f - h, b.height - g - i);
				}
			}
			return b;
		}

		private HeaderView CreateHeaderView(IChartConfig a, ChartFooterViewFactory b) {
			if (a.header != null) {
				if (a.header.title != null) {
					if (a.header.title.Length > 0) {
						if (b == null) {
							TitleElement2 c = new TitleElement2(this, a.header);
							return c;
						} else {
							return b(this, a.header);
						}
					}
				}
			}
			return null;
		}

		private FooterView CreateFooterView(IChartConfig a, ChartHeaderViewFactory b) {
			if (a.footer != null) {
				if (a.footer.title != null) {
					if (a.footer.title.Length > 0) {
						if (b == null) {
							TitleElement c = new TitleElement(this, a.footer);
							return c;
						} else {
							return b(this, a.footer);
						}
					}
				}
			}

			return null;
		}

		/// <summary>
		/// With no plot area config, each plot config gets its own plot area, stacked in column 0
		/// at row i. An id comes from the current count, so views that return null take up no id.
		/// </summary>
		private List<IChartPlot> CreatePlotAreaViews(List<PlotAreaConfig> a, List<PlotConfig3> b) {
			var arr = new List<IChartPlot>();
			if (a != null && a.Count > 0) {
				foreach (var item in a) {
					if (item != null) {
						var v = this.CreateView(this.BuildPlotAreaDefinition(item, b), ConvertHelper.toString(arr.Count));
						if (v != null) {
							ArrayExtensions.Append(arr, v);
						}
					}
				}
			} else {
                for (var i = 0; i < b.Count; i++) {

                    JsonElement? jsonElement = null;
                    PlotPosition g = new PlotPosition(jsonElement, null);
                    g.column = 0;
                    g.row = i;

                    IChartPlot h = null;
                    if (g != null) {
                        h = this.CreateView(this.BuildPlotAreaDefinition(g, new List<PlotConfig3> { b[i] }), ConvertHelper.toString(arr.Count));
                    }
                    if (h != null) {
                        ArrayExtensions.Append(arr, h);
                    }
                }
            }

            return arr;
		}

		protected IChartPlot CreateView(IPlotAreaDefinition2 a, string b) {
			return a._createView(this, b);
		}

		private IPlotAreaDefinition2 BuildPlotAreaDefinition(PlotAreaConfig a, List<PlotConfig3> b) {
			return PlotAreaDefinitionBuilders._buildInPlotAreaDefinitionBuilders()._plotAreaDefinition(this.definition, a, b, this.GetConfigOption().plugins, this.definition._pluginCollection);
		}

		/// <summary>
		/// Layers are applied in order: config style, default border style, a fill of none, then
		/// dvStyle. The result is cached after the first call.
		/// </summary>
		private IStyle2 GetBorderStyle() {
			if (this.borderStyle == null) {
				this.borderStyle = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
				ChartStyleConverter._applyStyleOption(this.borderStyle, this.GetConfigOption().style);
				StyleBuilder._applyStyle(this.borderStyle, ChartDefaults._defaultBorderStyle());
				StyleBuilder._applyFill(this.borderStyle, ChartColor._none());
				ChartStyleConverter._applyStyleOption(this.borderStyle, this.GetConfigOption().dvStyle);
			}
			return this.borderStyle;
		}

		public IChartDefinition _getDefinition() {
			return this.definition;
		}

		public HeaderView _getHeaderView() {
			return this.headerView;
		}

		public FooterView _getFooterView() {
			return this.footerView;
		}

		public void _traversePlotAreaView<TContext>(Handler2<IChartPlot, TContext> a, TContext b) where TContext : IHitItem {
			TraverseHelpers._traverseArrayWithTraverseContext<IChartPlot, IChartPlot, TContext>(a, this.plotAreaViews, b, false);
		}

		public void _traversePlotView<TContext>(Handler2<IPlotView, TContext> a, TContext b) where TContext : IHitItem {
			// The _cancel flag is checked before each plot view. Returning ends only the current
			// plot area's callback.
			this._traversePlotAreaView<TContext>(delegate (IChartPlot r, TContext c) {
				foreach (IPlotAreaView rs in r._getLayoutViews()) {
					foreach (IPlotView ey in rs._findAllPlotViews()) {
						if (c != null && c._cancel) {
							return;
						}
						a(ey, c);
					}
				}
			}, b);
		}

		public void _loadDataSources(IDataSourceCollection a) {
			foreach (IChartPlot b in this.plotAreaViews) {
				b._loadDataSources(a);
			}
		}

		/// <summary>
		/// Collects the matches of every plot view in every plot area into one list.
		/// </summary>
		public List<IPointView2> _query(string a) {
			var p = new List<IPointView2>();
			foreach (IChartPlot b in this.plotAreaViews) {
				foreach (IPlotView c in b._getPlotViews()) {
					p = ArrayExtensions.concat(p, c._query(a));
				}
			}
			return p;
		}

		/// <summary>
		/// A point is selected when it appears in a. additionalKind is set to b on every point,
		/// whether selected or not. The legend item states are then refreshed per plot area.
		/// </summary>
		public void _select(List<IPointModel> a, string b = null) {
			foreach (var plotArea in this.plotAreas) {
				foreach (var plotsPane in plotArea.plotsPanes) {
					foreach (var plot in plotsPane.plots) {
						foreach (var point in plot.points) {
							point.selected = ArrayExtensions.indexOf(a, point) >= 0;
							point.additionalKind = b;
						}
					}
				}
			}

			foreach (var action in plotAreas) {
				LegendHelper._updateLegendItemSelectedState(action);
			}
		}

		public SelectionStyleOption _getSelectedStyleOption() {
			return this.definition._dvConfigOption.selectedStyle;
		}

		public SelectionStyleOption _getUnselectedStyleOption() {
			return this.definition._dvConfigOption.unselectedStyle;
		}

		public void _layout(IChartRenderer a, IRectangle b, IRenderContext c) {
			this._setRectangle(b);
			{
				IStyle2 e = this.GetBorderStyle();
				// The border shape is offset by half the stroke so the stroke stays inside the
				// bounds. For example, stroke 4 on (0,0,100,100) gives (2,2,96,96).
				if (!ColorBuilder._isTransparent(e.fill) || (e.strokeWidth != null && e.strokeWidth > 0)) {
					double f = (double)e.strokeWidth;
					this.borderShape = new RectangleShape(b.left + (f / 2), b.top + (f / 2), b.width - f, b.height - f, e, null, null);
				}
			}
			this.LayoutInset(a, b, c);
		}

		public IRectangle _getRectangle() {
			return this.rectangle;
		}

		public void _setRectangle(IRectangle a) {
			this.rectangle = a.clone();
		}

		public void _render(IChartRenderer a, IRenderContext b) {
			// Nothing is drawn for a hidden panel or an empty or negative rectangle. This includes
			// the initial rectangle if _layout has not run.
			if (this._getRectangle().width <= 0 || this._getRectangle().height <= 0 || !this._isVisible()) {
				return;
			}
			a.drawGroup(null, null, this._transform, (c) => {
				this.RenderDrawable(c, b);
			});
		}

		public IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c) {
			IHitTestResult sv = null;
			IRectangle rect = this._getRectangle();
			// The point is rejected early only when the panel is on the queried z level. On other
			// levels the children are still searched.
			if (rect == null || (this._zLevel == b && !rect.contains(a))) {
				return sv;
			}

			{ // dataView.children
				// Plot areas are searched last to first, so the one drawn last wins. After them
				// come the footer, then the header.
				foreach (IChartPlot dk in ArrayExtensions.reverse(ArrayExtensions.concat(this.plotAreaViews))) {
					sv = dk._hitTest(a, b, c);
					if (sv != null) {
						return sv;
					}
				}

				{ // footer
					var cc = this.footerView;
					if (cc != null) {
						sv = cc._hitTest(a, b, c);
						if (sv != null) {
							return sv;
						}
					}
				}

				{ //header
					var cd = this.headerView;
					if (cd != null) {
						sv = cd._hitTest(a, b, c);
						if (sv != null) {
							return sv;
						}
					}
				}
			}
			// The panel itself is a hit only on its own z level, and only if the predicate, when
			// given, accepts it.
			if (this._zLevel == b) {
				sv = new ChartPointElement(a, this, this, ElementType.Chart, null);

				if (c != null) {
					if (c != null && !c.predicate(sv)) {
						return null;
					}
				}

				return sv;
			} else {
				return null;
			}
		}

		/// <summary>
		/// Created lazily on first request. RenderContents draws it only once it exists.
		/// </summary>
		public TrackerRenderer _widgetLayer() {
			if (this.widgetLayer == null) {
				this.widgetLayer = new TrackerRenderer();
			}
			return this.widgetLayer;
		}

		public ITransformMatrix _transform {
			get => this.transform;
			set => this.transform = value;
		}

		public bool _visible { get; set; }

		public int _zLevel { get; set; }

		public int _zIndex { get; set; } = 0;

		public IView _getOwnerView() {
			return null;
		}

		public bool _isVisible() {
			return this._visible;
		}

		/// <summary>
		/// Only the plot area views are disposed; the header and footer are not touched here.
		/// </summary>
		public void dispose() {
			foreach (IChartPlot dk in this.plotAreaViews) {
				dk.dispose();
			}
		}

		public ElementType ElementKind => ElementType.Chart;

		public IChartElement3 parent => null;

		public IChartConfig option => this.GetConfigOption();

		/// <summary>
		/// Returns the header only if it implements ITitleElement; otherwise it returns null.
		/// </summary>
		public ITitleElement header {
			get {
				if (this.headerView != null) {
					var a = this.headerView as ITitleElement;
					if (a is ITitleElement) {
						return a;
					}
				}
				return null;
			}
		}

		public ITitleElement footer {
			get {
				if (this.footerView != null) {
					var a = this.footerView as ITitleElement;
					if (a is ITitleElement) {
						return a;
					}
				}
				return null;
			}
		}

		/// <summary>
		/// Only the plot area views that implement IPlotAreaModel are included; the others are
		/// dropped.
		/// </summary>
		public List<IPlotAreaModel> plotAreas => ArrayExtensions.filter(ArrayExtensions.Map(this.plotAreaViews, a => {
			if (a is IPlotAreaModel) {
				return a as IPlotAreaModel;
			}
			return null;
		}), a => a != null);

		/// <summary>
		/// Returns this panel for the four names checked here and null for any other name.
		/// </summary>
		public virtual IInterfaceQueryable queryInterface(string a) {
			if (!(a == "DvElement")) {
				if (!(a == "DvChartView")) {
					if (!(a == csv.Unknown)) {
						if (a != csv.ViewBase) {
							return null;
						}
					}
				}
			}
			return this;
		}
	}
}
