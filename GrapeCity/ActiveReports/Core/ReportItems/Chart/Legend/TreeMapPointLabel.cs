namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
    using DataVisualizationoptions = GrapeCity.DataVisualization.Options;

    internal class TreeMapPointLabel : ChartElementBase2<GroupPointView>, ITreeMapLabel, IView, IInterfaceQueryable, ILabelView, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2, ITextElement
    {
        private IStyle2 textStyle;
        private IRectangle labelRectangle;
        private string labelText;

        /// <summary>
        /// Initializes a new instance of the <see cref="TreeMapPointLabel" /> class.
        /// </summary>
        /// <param name="a">The owner.</param>
        /// <param name="b">The label text.</param>
        public TreeMapPointLabel(GroupPointView a, string b) : base(a)
        {
            labelText = b;
        }

        /// <summary>
        /// Measures the size/height without word wrap of this label.
        /// </summary>
        /// <param name="a">a</param>
        /// <param name="b">The available size.</param>
        /// <returns></returns>
        public ISize _measureSize(IChartRenderer a, double b)
        {
            var c = labelText;
            a.beginTransform();
            StyleBuilder._applyAllStyle(a, GetTextStyle());
            var d = a.measureSingleLineString(c);
            if (d.width > b)
            {
                c = Clip(a, c, b - 16.00d);
                d = a.measureSingleLineString(c);
            }

            a.restoreTransform();
            return d;
        }

        /// <summary>
        /// Lays out the label based on the render context and the label bounds.
        /// </summary>
        /// <param name="a">a</param>
        /// <param name="b">The render context.</param>
        /// <param name="c">c</param>
        public void _layout(IChartRenderer a, IRenderContext b, IRectangle c)
        {
            labelRectangle = c.clone();
            OnLayout(a, b);
        }

        /// <summary>
        /// Creates the text style.
        /// </summary>
        /// <returns></returns>
        protected IStyle2 CreateTextStyle()
        {
            var owner = new StyleData();
            IPlotView plotView = _owner._getPlotView();
            ChartStyleConverter._applyTextStyleOption(owner, plotView._getPlotDefinition()._plotConfigOption.textStyle);
            ChartStyleConverter._applyTextStyleOption(owner, _owner._getTextOption().textStyle);
            return owner;
        }

        /// <summary>
        /// Lays out the label based on the render context.
        /// </summary>
        /// <param name="a">a</param>
        /// <param name="b">The render context.</param>
        protected void OnLayout(IChartRenderer a, IRenderContext b)
        {
        }

        /// <summary>
        /// Set text of the label.
        /// </summary>
        /// <param name="a">a</param>
        public void _setLabel(string a)
        {
            labelText = a;
        }


        /// <summary>
        /// Renders the label based on the available rectangle, optionally with a style set.
        /// </summary>
        /// <param name="a">a</param>
        /// <param name="b">Available geometry rectangle.</param>
        /// <param name="c">Defaults to null.</param>
        public void renderByPointRect(IChartRenderer a, IRectangle b, IStyle2 c)
        {
            if (_isVisible() == false) return;

            a.beginTransform();

            StyleBuilder._applyAllStyle(a, GetTextStyle());

            IPlotDefinition plotDefinition = _owner._getPlotView()._getPlotDefinition();
            ITextStyleBuilder textStylePolicy = DefaultBuilders._defaultBuilders()._dataLabelTextStylePolicy(this, plotDefinition._plotConfigOption.plugins, plotDefinition._pluginCollection);
            if (textStylePolicy != null)
            {
                StyleBuilder._applyAllStyle(a, textStylePolicy._buildTextStyle(a, c));
            }

            var renderParams = LayoutPointText(a, b);

            if (renderParams != null)
            {
                labelRectangle = renderParams.Source.clone();

                IShapeRegion clipRegion = null;
                if (renderParams.Source.top < b.top)
                {
                    clipRegion = RegionBuilder.defaultRegionBuilder.buildRectangleRegion
                        (
                            b.left,
                            b.top,
                            b.width,
                            b.height
                        );
                }

                a.drawGroup("", clipRegion, null, g =>
                {
                    g.drawMultiLineString(renderParams.Label, renderParams.Source,
                                     DataVisualizationoptions.TextOverflow.Ellipsis,
                                     DataVisualizationoptions.HAlign.Left,
                                     null,
                                     null,
                                     null);
                });
            }

            a.restoreTransform();
        }

        /// <summary>
        /// Measures the label centered vertically in the available rectangle.
        /// </summary>
        /// <param name="a">a</param>
        /// <param name="b">The available geometry rectangle.</param>
        /// <returns></returns>
        private SeriesBinding LayoutHeaderText(IChartRenderer a, IRectangle b)
        {
            var c = new SeriesBinding();
            string d = labelText;
            ISize e = a.measureSingleLineString(d);
            if (e.width > b.width)
            {
                d = Clip(a, d, b.width - 16.00d);
                e = a.measureSingleLineString(d);
            }

            c.Source = GeometryFactory.buildRectangle(b.left,
                                            b.top + ((b.height - e.height) / 2.00d),
                                            b.width,
                                            e.height);

            c.Label = ArrayExtensions.Join(StringUtil.split(d, "\n"));
            return c;
        }

        /// <summary>
        /// Measures the label lines stacked at the bottom of the available rectangle.
        /// </summary>
        /// <param name="a">a</param>
        /// <param name="b">The available geometry rectangle.</param>
        /// <returns></returns>
        private SeriesBinding LayoutPointText(IChartRenderer a, IRectangle b)
        {
            var c = new SeriesBinding();
            var d = labelText;

            var e = GeometryFactory.buildSize(0.00000d,
                                        0.00000d);
            var f = StringUtil.split(d, "\n");
            for (int i = 0; i < f.Count; ++i)
            {
                // in this case, maybe f[i] is empty
                ISize g = a.measureSingleLineString(f[i]);
                if (g.width > b.width)
                {
                    f[i] = Clip(a, f[i], b.width - 16.00d);
                    g = a.measureSingleLineString(f[i]);
                }

                e.height += g.height;
            }

            c.Source = GeometryFactory.buildRectangle(b.left + 2.00d,
                                            b.bottom - e.height - 2.00d,
                                            b.width - 2.00d,
                                            e.height);

            c.Label = String.Join("\n", f);
            return c;
        }

        /// <summary>
        /// Renders the content based on the available header rectangle
        /// </summary>
        /// <param name="a">The g.</param>
        /// <param name="b">The available header rectangle.</param>
        /// <param name="c">The text style.</param>
        public void renderByHeaderRect(IChartRenderer a, IRectangle b, IStyle2 c)
        {
            if (_isVisible() == false) return;

            a.beginTransform();

            StyleBuilder._applyAllStyle(a, GetTextStyle());

            IPlotDefinition plotDefinition = _owner._getPlotView()._getPlotDefinition();
            ITextStyleBuilder textStylePolicy = DefaultBuilders._defaultBuilders()._dataLabelTextStylePolicy(this, plotDefinition._plotConfigOption.plugins, plotDefinition._pluginCollection);
            if (textStylePolicy != null)
            {
                StyleBuilder._applyAllStyle(a, textStylePolicy._buildTextStyle(a, c));
            }

            var renderParams = LayoutHeaderText(a, b);

            if (renderParams != null)
            {
                labelRectangle = renderParams.Source.clone();

                a.drawGroup("", null, null, g =>
                {
                    g.drawMultiLineString(renderParams.Label, renderParams.Source,
                                     DataVisualizationoptions.TextOverflow.Ellipsis,
                                     DataVisualizationoptions.HAlign.Center,
                                     null,
                                     null,
                                     null);
                });
            }

            a.restoreTransform();
        }

        /// <summary>
        /// Clips the text to the max width.
        /// </summary>
        /// <param name="a">The g.</param>
        /// <param name="b">The text.</param>
        /// <param name="c">The max width.</param>
        /// <returns></returns>
        private string Clip(IChartRenderer a, string b, double c)
        {
            var d = a.measureSingleLineString(b);
            while (d.width > c && b.Length > 0)
            {
                b = b.Substring(0, b.Length - 1);
                d = a.measureSingleLineString(b);
            }
            return b;
        }

        /// <summary>
        /// Gets the text style.
        /// </summary>
        /// <returns></returns>
        private IStyle2 GetTextStyle()
        {
            if (textStyle == null)
            {
                textStyle = CreateTextStyle();
            }

            return textStyle;
        }

        /// <summary>
        /// Lays out the label's position.
        /// </summary>
        /// <param name="lab"></param>
        /// <param name="context"></param>
        public void _layoutLabel(IChartRenderer lab, IRenderContext context)
        {
            _layout(lab, context, this.labelRectangle);
        }

        public RotatedRectangle _rectangleShape()
        {
            if (this.labelRectangle == null)
            {
                return new RotatedRectangle(0.00000d, 0.00000d, 0.00000d, 0.00000d, 0.00000d);
            }

            IPoint2 center = this.labelRectangle.center;
            return new RotatedRectangle(center.x,
                               center.y,
                               this.labelRectangle.width,
                               this.labelRectangle.height,
                               0.00000d);
        }

        public bool? _getOverlap()
        {
            return false;
        }

        public void _setOverlap(bool? a)
        {

        }

        public IRotatedRectShape _getRotatedRectangle()
        {
            return _rectangleShape();
        }

        public IRectangle _getRectangle()
        {
            return labelRectangle;
        }

        public string _getText()
        {
            return labelText;
        }

        public IHitTestResult _hitTest(IPoint2 a, int b, IPredicate<IHitTestResult> c)
        {
            return null; //label should not be interactive
        }

        public string text => labelText;

        public bool visible
        {
            get { return _visible; }
            set { _visible = value; }
        }

        public IChartElement3 parent => _owner;

        public DataVisualizationoptions.ElementType ElementKind => DataVisualizationoptions.ElementType.ChartDataLabel;

        public override IInterfaceQueryable queryInterface(string a)
        {
            if (a == "GrapeCity.ActiveReports.Core.ReportItems.Chart.I.ILabelTextRenderer") { return this; }
            return base.queryInterface(a);
        }
    }
}
