/*
 * Provides a text label owned by an axis view that measures, places, draws and hit-tests a single
 * line of option text, optionally rotated. Measuring resolves the text style, overflow and
 * alignment by walking from the label's own options out through the axis definition, plot area and
 * chart config, then builds one cached text shape. Layout stores an angle and a centre point,
 * render turns these into a rotation transform on that shape, and hit-testing rebuilds the rotated
 * box from the same angle and shape. Layout must therefore run before rendering or hit-testing for
 * the rotation to apply.
 */
using System;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TextLabel2 : BoundedChartItem<IAxisView>, IRotatedLabelView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ITextLabelView, IAxisTitleView
    {
        readonly IUnitLabel _option;
        private ITextView _labelView;
        private double? _angle;
        private IPoint2 _location;
        private IStyle2 _textStyle;

        /// <summary>
        /// The element kind is read from the embedded table at index 127 and cast, and hit results
        /// report it.
        /// </summary>
        public ElementType ElementKind => (ElementType)EmbeddedArrays.GetInt(127);

        public IChartElement3 parent => GetOwner();

        /// <summary>
        /// A null or empty option text hides the label from construction on, so a blank label takes
        /// no part in layout or drawing.
        /// </summary>
        public TextLabel2(IAxisView owner, IUnitLabel option) : base(owner)
        {
            _option = option;
            if (option.Text == null || option.Text == "")
                _visible = false;
        }

        public IUnitLabel _getOption()
        {
            return _option;
        }

        protected IPaddedTextStyle GetTextStyle()
        {
            return _getOption().textStyle;
        }

        /// <summary>
        /// The margin is the padding of the label's own text style, or null when that style is
        /// absent.
        /// </summary>
        protected override PaddingOption GetMargin()
        {
            var textStyle = GetTextStyle();
            return textStyle != null ? textStyle.padding : null;
        }

        protected HAlign GetDefaultHAlign()
        {
            return (HAlign)EmbeddedArrays.GetInt(1);
        }

        protected VAlign GetDefaultVAlign()
        {
            return (VAlign)EmbeddedArrays.GetInt(1);
        }

        /// <summary>
        /// The combined style is built once and cached in _textStyle, so later changes to any of
        /// the consulted options are not picked up. Text style options are applied from the chart
        /// config through the plot area and axis definition to the label's own settings, so where
        /// applying replaces a value, the label's settings are applied last. The default border
        /// style and the general style options then follow in the same outer-to-inner order.
        /// </summary>
        private IStyle2 _getTextStyleForMeasure()
        {
            if (this._textStyle == null)
            {
                double? fontSize = null;

                IStyle2 result = StyleBuilder._buildStyle(fontSize, null, null, null, null, null, null);

                var definition = GetOwner()._getDefinition();
                var coordinateSystemDefinition = GetOwner()._getCoordinateSystemView()._getDefinition();

                ChartStyleConverter._applyTextStyleOption(result, coordinateSystemDefinition._getDvConfigOption().textStyle);

                ChartStyleConverter._applyTextStyleOption(result, coordinateSystemDefinition._getPlotAreaOption().textStyle);

                ChartStyleConverter._applyTextStyleOption(result, definition._option.textStyle);

                ChartStyleConverter._applyTextStyleOption(result, GetTextStyle());

                StyleBuilder._applyStyle(result, ChartDefaults._defaultBorderStyle());

                ChartStyleConverter._applyStyleOption(result, coordinateSystemDefinition._getDvConfigOption().style);

                ChartStyleConverter._applyStyleOption(result, coordinateSystemDefinition._getPlotAreaOption().style);

                ChartStyleConverter._applyStyleOption(result, definition._option.style);

                ChartStyleConverter._applyStyleOption(result, _getOption().style);

                this._textStyle = result;
            }

            return this._textStyle;
        }

        /// <summary>
        /// Unlike the style merge, this search runs from innermost to outermost: label, axis
        /// definition, plot area, chart config. The first non-null overflow wins. If none is set,
        /// the table value at index 0 is used.
        /// </summary>
        private TextOverflow _getOverflowForMeasure()
        {
            var textStyle = GetTextStyle();
            var overflow = textStyle != null ? textStyle.overflow : null;
            if (!overflow.HasValue)
            {
                if (GetOwner()._getDefinition()._option.textStyle != null)
                    overflow = GetOwner()._getDefinition()._option.textStyle.overflow;
            }
            var coordinateSystemDefinition = GetOwner()._getCoordinateSystemView()._getDefinition();
            if (!overflow.HasValue)
            {
                if (coordinateSystemDefinition._getPlotAreaOption().textStyle != null)
                    overflow = coordinateSystemDefinition._getPlotAreaOption().textStyle.overflow;
            }
            if (!overflow.HasValue)
            {
                if (coordinateSystemDefinition._getDvConfigOption().textStyle != null)
                    overflow = coordinateSystemDefinition._getDvConfigOption().textStyle.overflow;
            }
            return EnumHelper._toNonNullEnum<TextOverflow>(overflow, (TextOverflow)EmbeddedArrays.GetInt(0));
        }

        /// <summary>
        /// Uses the same innermost-first search as overflow, but with no fallback, so the result is
        /// null when no level sets an alignment.
        /// </summary>
        private HAlign? _getTextAlignForMeasure()
        {
            var textStyle = GetTextStyle();
            var alignment = textStyle != null ? textStyle.alignment : null;
            if (!alignment.HasValue)
            {
                if (GetOwner()._getDefinition()._option.textStyle != null)
                    alignment = GetOwner()._getDefinition()._option.textStyle.alignment;
            }
            var coordinateSystemDefinition = GetOwner()._getCoordinateSystemView()._getDefinition();
            if (!alignment.HasValue)
            {
                if (coordinateSystemDefinition._getPlotAreaOption().textStyle != null)
                    alignment = coordinateSystemDefinition._getPlotAreaOption().textStyle.alignment;
            }
            if (!alignment.HasValue)
            {
                if (coordinateSystemDefinition._getDvConfigOption().textStyle != null)
                    alignment = coordinateSystemDefinition._getDvConfigOption().textStyle.alignment;
            }
            return alignment;
        }

        /// <summary>
        /// The shape is created lazily on first use and reused afterwards, so the overflow, style
        /// and alignment it receives are the ones resolved at that first call.
        /// </summary>
        public ITextView _textView()
        {
            if (this._labelView == null)
            {
                this._labelView = new TextLabelShape(this, this._option.Text, _getOverflowForMeasure(), null, GetDefaultHAlign(),
                    GetDefaultVAlign(), _getTextStyleForMeasure(), null, _getTextAlignForMeasure(), null);
            }

            return this._labelView;
        }

        public double? _getTextAngle()
        {
            return _angle;
        }

        public void _setTextAngle(double? angle)
        {
            _angle = angle;
        }

        public IPoint2 _getTextLocation()
        {
            return _location;
        }

        public void _setTextLocation(IPoint2 location)
        {
            _location = location;
        }

        protected override string GetGroupName()
        {
            return null;
        }

        protected IAxisView GetOwner()
        {
            return _owner;
        }

        /// <summary>
        /// The label's own angle is shifted by -90 when the axis orientation matches the table
        /// value at index 1, the case layout treats as vertical. For example, a labelAngle of 30
        /// gives -60 there, and an unset angle gives -90. Otherwise the result is 30, or 0 when
        /// unset.
        /// </summary>
        private double TotalAngle()
        {
            var a = _getOption().labelAngle;
            if ((int)GetOwner()._getDefinition()._orientation == EmbeddedArrays.GetInt(1))
            {
                return a.HasValue ? a.Value - 90 : -90;
            }
            else
            {
                return a.HasValue ? a.Value : 0;
            }
        }

        /// <summary>
        /// Returns the axis-aligned bounding box of a sz rectangle turned by angle degrees. For
        /// example, 40x10 at 30 degrees (cos 0.866, sin 0.5) gives a width of 40*0.866+10*0.5 ≈
        /// 39.6 and a height of 40*0.5+10*0.866 ≈ 28.7. An angle of 0 returns the input unchanged.
        /// </summary>
        private ISize AutoSizeForRotateAngle(ISize sz, double angle)
        {
            if (angle == 0)
                return sz;
            double radianAngle = HashHelper._degreeToRadian(angle);
            double h = sz.width * Math.Abs(Math.Sin(radianAngle)) + sz.height * Math.Abs(Math.Cos(radianAngle));
            return GeometryFactory.buildSize(sz.width * Math.Abs(Math.Cos(radianAngle)) + sz.height * Math.Abs(Math.Sin(radianAngle)), h);
        }

        /// <summary>
        /// A given hint is first converted to its rotated bounding box before the text is measured.
        /// The measured size is then converted again, so the reported size covers the rotated text.
        /// With no hint, the text is measured unconstrained and only the result is rotated.
        /// </summary>
        protected override IMeasureResult MeasureDefault(IChartRenderer rendering, ISize hintSize)
        {
            double totalAngle = TotalAngle();
            if (hintSize != null)
            {
                hintSize = AutoSizeForRotateAngle(hintSize, totalAngle);
                var size = _textView()._measure(rendering, hintSize).Size;
                size = AutoSizeForRotateAngle(size, totalAngle);
                return new MeasureResult(size);
            }
            var result = _textView()._measure(rendering, hintSize).Size;
            result = AutoSizeForRotateAngle(result, totalAngle);
            return new MeasureResult(result);
        }

        /// <summary>
        /// The label is hidden, with nothing laid out, when the assigned rectangle is empty, when
        /// the owner's position is the default value, or when the axis labels option equals the
        /// table value at index 0.
        /// </summary>
        protected override void OnLayoutComplete(IChartRenderer rendering, IRectangle rect, IRenderContext report)
        {
            if (rect.height <= 0 || rect.width <= 0)
            {
                _visible = false;
                return;
            }

            if (GetOwner().position == default)
            {
                _visible = false;
                return;
            }

            var labels = GetOwner()._getDefinition()._option.labels;
            if (labels == (AxisPosition)EmbeddedArrays.GetInt(0))
            {
                _visible = false;
                return;
            }

            bool isVertical = (int)GetOwner()._getDefinition()._orientation == EmbeddedArrays.GetInt(1);
            // The size comes from the last measure of the text shape, so measuring must have run
            // before layout.
            ISize size = _textView()._getMeasureInfo().Size;
            ISize sizeAfterRotate = size.clone();
            var angleParam = _getOption().labelAngle;
            // This bounding box uses only labelAngle, not TotalAngle, so the extra -90 on a
            // vertical axis is not included here.
            if (angleParam != null)
            {
                //旋转后的尺寸
                double radian = (double)_getOption().labelAngle * Math.PI / 180;

                double height = size.width * Math.Abs(Math.Sin(radian)) + size.height * Math.Abs(Math.Cos(radian));
                sizeAfterRotate = GeometryFactory.buildSize(size.width * Math.Abs(Math.Cos(radian)) + size.height * Math.Abs(Math.Sin(radian)), height);
            }

            // Width and height swap roles here to match the quarter turn. With a 40x10 text and no
            // labelAngle, the centre lands at (left+5, top+20), which fills a 10-wide, 40-tall
            // strip at the rectangle's top-left.
            if (isVertical)
            {
                double x = rect.left + sizeAfterRotate.height / 2;
                double y = rect.top + sizeAfterRotate.width / 2;
                _setTextAngle(TotalAngle());
                _setTextLocation(GeometryFactory.buildPoint(x, y));
                // The text is laid out unrotated, at its measured size and centred on the stored
                // point; rotation is applied only at render time.
                _textView()._layout(rendering, GeometryFactory.buildRectangle(x - size.width / 2, y - size.height / 2, size.width, size.height), report);
                return;
            }
            // On a non-vertical axis the label is right-aligned at the top. A 40x10 text gets its
            // centre at (right-20, top+5).
            double x1 = rect.right - sizeAfterRotate.width / 2;
            double y1 = rect.top + sizeAfterRotate.height / 2;

            _setTextAngle(TotalAngle());
            _setTextLocation(GeometryFactory.buildPoint(x1, y1));
            _textView()._layout(rendering, GeometryFactory.buildRectangle(x1 - size.width / 2, y1 - size.height / 2, size.width, size.height), report);
        }

        /// <summary>
        /// The rotation is built about the stored centre point, converting degrees to radians. The
        /// transform is cleared when there is no angle or no location, so a rotation from an
        /// earlier pass does not linger on the shared text shape.
        /// </summary>
        protected override void RenderContent(IChartRenderer rendering, IRectangle rect, IRenderContext paintCanvas)
        {
            double? angle = _getTextAngle();
            IPoint2 textLoc = _getTextLocation();

            if (angle.HasValue && angle.Value != 0 && textLoc != null)
            {
                _textView()._transform = TransformHelper._buildRotateMatrix(HashHelper._degreeToRadian(angle.Value), textLoc);
            }
            else
            {
                _textView()._transform = null;
            }

            _textView()._render(rendering, paintCanvas);
        }

        public string _getText()
        {
            return _option.Text;
        }

        /// <summary>
        /// Pairs the laid-out shape's centre and size with the stored angle in radians. An unset
        /// angle counts as 0, so the box matches what RenderContent draws.
        /// </summary>
        public RotatedRectangle _getRotatedRectangle()
        {
            var rect = _textView()._getRectangle();
            double CenterX = rect.center.x;
            double CenterY = rect.center.y;
            double width = rect.width;
            double height = rect.height;
            return new RotatedRectangle(CenterX, CenterY, width, height, _getTextAngle() == null ? 0 : HashHelper._degreeToRadian((double)_getTextAngle()));
        }

        /// <summary>
        /// Labels on other z levels never match. A point inside the rotated box yields a hit unless
        /// a supplied predicate rejects it, in which case null is returned and the base test is not
        /// tried. Points outside the box fall through to the base hit test.
        /// </summary>
        public override IHitTestResult _hitTest(IPoint2 p, int z, IPredicate<IHitTestResult> predictate)
        {
            if (_zLevel != z)
            {
                return null;
            }
            RotatedRectangle rect = _getRotatedRectangle();
            if (rect != null && GeometryHelper2._shapeContainsPoint(rect, p))
            {
                IHitTestResult result = new ChartPointElement(p, this, this, ElementKind, null);
                if (predictate != null && !predictate.predicate(result))
                    return null;
                return result;
            }
            return base._hitTest(p, z, predictate);
        }
    }
}
