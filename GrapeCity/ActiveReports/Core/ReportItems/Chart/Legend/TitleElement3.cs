/*
 * Presents an axis title as a rotatable text label inside a chart, owned by an IAxisView that
 * supplies the title string and the option tree. Padding is fixed at construction. Style, overflow
 * and alignment are resolved from the title style, the axis text style, the plot area and the
 * global config, and are frozen into one TextLabelShape the first time _textView is called.
 * Measuring, layout, rendering and hit testing all go through that shape, while the externally set
 * text angle and location decide how sizes are rotated and which rotation matrix is used when
 * drawing. The rotated rectangle built from the shape's bounds drives the bounding box, hit tests
 * and the exposed shapes list.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TitleElement3 : ChartElementBase2<IAxisView>, ITitleView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ITextLabelView, IHoverable, ITitleModel, IShapesContainer
    {
        /// <summary>
        /// Read and written only through _isHover and _updateHover; nothing here reacts to a
        /// change.
        /// </summary>
        private bool isHover;
        private PaddingOption padding;
        /// <summary>
        /// Created lazily by _textView and then reused, so the padding, overflow, alignment and
        /// style read while building it stay as they were on first access.
        /// </summary>
        private ITextView textView;
        /// <summary>
        /// Rotation in degrees. When null, measuring and rendering skip rotation, but
        /// _rotatedRectangle substitutes an embedded default angle.
        /// </summary>
        private double? textAngle;
        /// <summary>
        /// Pivot for the render-time rotation; when it is null, rendering applies no rotation even
        /// if an angle is set.
        /// </summary>
        private IPoint2 textLocation;
        private IStyle2 textStyle;
        /// <summary>
        /// Holds the last result of _measure so derived types can reuse it.
        /// </summary>
        protected IMeasureResult measureResult;

        public TitleElement3(IAxisView owner) : base(owner)
        {
            measureResult = null;
            // InitializePadding is virtual and runs from this constructor, so an override executes
            // before any derived constructor body and can rely only on the owner passed to the
            // base.
            InitializePadding();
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

        protected virtual HAlign GetDefaultHAlign()
        {
            return (HAlign)EmbeddedArrays.GetInt(1);
        }

        protected virtual VAlign GetDefaultVAlign()
        {
            return (VAlign)EmbeddedArrays.GetInt(1);
        }

        protected IPaddedTextStyle GetTitleStyle()
        {
            return GetOwner()._getDefinition()._option.titleStyle;
        }

        protected PaddingOption GetTitlePadding()
        {
            // A missing title style yields null, which makes InitializePadding build its own
            // spacing.
            IPaddedTextStyle titleStyle = GetTitleStyle();
            if (titleStyle != null)
            {
                return titleStyle.padding;
            }
            return null;
        }

        private IStyle2 BuildTextStyle()
        {
            if (textStyle == null)
            {
                // Starts from a style built with every argument unset, then layers the options
                // onto it.
                IStyle2 style = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));
                // Options are applied from broadest to narrowest: data-visualization config, plot
                // area, axis option, then the title style last.
                ChartStyleConverter._applyTextStyleOption(style, GetOwner()._getCoordinateSystemView()._getDefinition()._getDvConfigOption().textStyle);
                ChartStyleConverter._applyTextStyleOption(style, GetOwner()._getCoordinateSystemView()._getDefinition()._getPlotAreaOption().textStyle);
                ChartStyleConverter._applyTextStyleOption(style, GetOwner()._getDefinition()._option.textStyle);
                ChartStyleConverter._applyTextStyleOption(style, GetTitleStyle());
                textStyle = style;
            }
            return textStyle;
        }

        private TextOverflow GetOverflow()
        {
            IPaddedTextStyle titleStyle = GetTitleStyle();
            // Searched narrowest first, and the first non-null value wins. For example, if the
            // title style has no overflow but the axis text style does, the axis value is used
            // even when the plot area sets another.
            TextOverflow? overflow = default(TextOverflow?);
            if (titleStyle != null)
            {
                overflow = titleStyle.overflow;
            }
            if (!overflow.HasValue && GetOwner()._getDefinition()._option.textStyle != null)
            {
                overflow = GetOwner()._getDefinition()._option.textStyle.overflow;
            }
            ICoordinateSystemDefinition definition = GetOwner()._getCoordinateSystemView()._getDefinition();
            if (!overflow.HasValue && definition._getPlotAreaOption().textStyle != null)
            {
                overflow = definition._getPlotAreaOption().textStyle.overflow;
            }
            if (!overflow.HasValue && definition._getDvConfigOption().textStyle != null)
            {
                overflow = definition._getDvConfigOption().textStyle.overflow;
            }
            // When no level sets overflow, GetDefaultOverflow supplies the fallback.
            return EnumHelper._toNonNullEnum<TextOverflow>(overflow, GetDefaultOverflow());
        }

        protected virtual TextOverflow GetDefaultOverflow()
        {
            return (TextOverflow)EmbeddedArrays.GetInt(0);
        }

        private HAlign? GetAlignment()
        {
            IPaddedTextStyle titleStyle = GetTitleStyle();
            HAlign? alignment = default(HAlign?);
            if (titleStyle != null)
            {
                alignment = titleStyle.alignment;
            }
            if (!alignment.HasValue && GetOwner()._getDefinition()._option.textStyle != null)
            {
                alignment = GetOwner()._getDefinition()._option.textStyle.alignment;
            }
            ICoordinateSystemDefinition definition = GetOwner()._getCoordinateSystemView()._getDefinition();
            if (!alignment.HasValue && definition._getPlotAreaOption().textStyle != null)
            {
                alignment = definition._getPlotAreaOption().textStyle.alignment;
            }
            if (!alignment.HasValue && definition._getDvConfigOption().textStyle != null)
            {
                alignment = definition._getDvConfigOption().textStyle.alignment;
            }
            // Unlike overflow, this can stay null; the default horizontal alignment reaches
            // TextLabelShape through a separate argument.
            return alignment;
        }

        public ITextView _textView()
        {
            if (textView == null)
            {
                // Built once. _getText re-reads the owner's title on each call, while this shape
                // keeps the string passed here.
                textView = new TextLabelShape(this, GetOwner()._title(), GetOverflow(), GetPadding(), GetDefaultHAlign(), GetDefaultVAlign(), BuildTextStyle(), null, GetAlignment(), null);
            }
            return textView;
        }

        public double? _getTextAngle()
        {
            return textAngle;
        }

        public void _setTextAngle(double? a)
        {
            textAngle = a;
        }

        public IPoint2 _getTextLocation()
        {
            return textLocation;
        }

        public void _setTextLocation(IPoint2 a)
        {
            textLocation = a;
        }

        public virtual IRectangle _rectangle()
        {
            RotatedRectangle rect = _rotatedRectangle();
            // The four corner coordinates of the rotated rectangle are reduced per axis with huz
            // and huw, and width and height are the differences right minus left and bottom minus
            // top.
            double left = MathHelper.huz(rect.leftTop.x, rect.rightTop.x, rect.rightBottom.x, rect.leftBottom.x);
            double right = MathHelper.huw(rect.leftTop.x, rect.rightTop.x, rect.rightBottom.x, rect.leftBottom.x);
            double top = MathHelper.huz(rect.leftTop.y, rect.rightTop.y, rect.rightBottom.y, rect.leftBottom.y);
            double bottom = MathHelper.huw(rect.leftTop.y, rect.rightTop.y, rect.rightBottom.y, rect.leftBottom.y);
            return GeometryFactory.buildRectangle(left, top, right - left, bottom - top);
        }

        public RotatedRectangle _rotatedRectangle()
        {
            IRectangle bounds = _textView()._getRectangle();
            // Falls back to an embedded default angle when none has been set.
            double angle = _getTextAngle().HasValue ? _getTextAngle().Value : EmbeddedArrays.GetDouble(0);
            // Centred on the centre of the text's laid-out bounds, with the unrotated width and
            // height and the angle converted to radians.
            return new RotatedRectangle(bounds.center.x, bounds.center.y, bounds.width, bounds.height, HashHelper._degreeToRadian(angle));
        }

        protected PaddingOption GetPadding()
        {
            return padding;
        }

        protected void SetPadding(PaddingOption a)
        {
            padding = a;
        }

        protected virtual void InitializePadding()
        {
            // A padding from the title style is used as is. Otherwise left and right get a fixed
            // embedded value and top and bottom get the definition's default title padding, all
            // with the same value type.
            PaddingOption titlePadding = GetTitlePadding();
            if (titlePadding == null)
            {
                // A null JSON element is passed to the option constructors, and each side is then
                // set explicitly.
                JsonElement? json = default(JsonElement?);
                BoxSpacing spacing = new BoxSpacing(json, default(bool?));
                spacing.left = new ValueOption2(json, default(bool?)) { Type = (ValueOptionType)EmbeddedArrays.GetInt(14), value = EmbeddedArrays.GetDouble(0) };
                spacing.right = new ValueOption2(json, default(bool?)) { Type = (ValueOptionType)EmbeddedArrays.GetInt(14), value = EmbeddedArrays.GetDouble(0) };
                spacing.top = new ValueOption2(json, default(bool?)) { Type = (ValueOptionType)EmbeddedArrays.GetInt(14), value = GetOwner()._getDefinition()._getDefaultTitlePadding() };
                spacing.bottom = new ValueOption2(json, default(bool?)) { Type = (ValueOptionType)EmbeddedArrays.GetInt(14), value = GetOwner()._getDefinition()._getDefaultTitlePadding() };
                SetPadding(spacing);
                return;
            }
            SetPadding(titlePadding);
        }

        protected IAxisView GetOwner()
        {
            return _owner;
        }

        private ISize RotateSize(ISize size, double? angle)
        {
            // With no angle, or an angle equal to the embedded base value, the same size object is
            // returned.
            if (!angle.HasValue || angle.Value == EmbeddedArrays.GetDouble(0))
            {
                return size;
            }
            double radians = HashHelper._degreeToRadian(angle.Value);
            // Computes the bounding box of the rotated size: width' = w|cos| + h|sin| and height'
            // = w|sin| + h|cos|. Example: 100×20 at 30° gives 86.6+10 = 96.6 wide and 50+17.3 =
            // 67.3 high; at 90° it becomes 20×100.
            double height = size.width * MathHelper.abs(new double?(MathHelper.sin(new double?(radians)))) + size.height * MathHelper.abs(new double?(MathHelper.cos(radians)));
            return GeometryFactory.buildSize(size.width * MathHelper.abs(new double?(MathHelper.cos(radians))) + size.height * MathHelper.abs(new double?(MathHelper.sin(new double?(radians)))), height);
        }

        public override bool _isVisible()
        {
            // When the owner's position is zero, visibility comes from an embedded value instead
            // of the base check.
            if ((int)_owner.position == 0)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            return base._isVisible();
        }

        public IMeasureResult _measure(IChartRenderer renderer, ISize availableSize)
        {
            double? angle = _getTextAngle();
            // A null available size is passed to the text view unchanged.
            if (availableSize != null)
            {
                availableSize = RotateSize(availableSize, angle);
            }
            // The available space has been converted with the same angle before the text view
            // measures it.
            ISize size = _textView()._measure(renderer, availableSize).Size;
            // Converts the unrotated text size back into the rotated bounding box that the caller
            // lays out.
            size = RotateSize(size, angle);
            measureResult = new MeasureResult(size);
            return measureResult;
        }

        public virtual void _layout(IChartRenderer a, IRectangle b, IRenderContext c)
        {
            // Layout is delegated entirely to the text view; rotation is applied only when
            // rendering.
            _textView()._layout(a, b, c);
        }

        protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context)
        {
            double? angle = _getTextAngle();
            IPoint2 location = _getTextLocation();
            // The transform is set or cleared on every render, so a rotation from an earlier
            // render does not remain on the cached shape.
            if (angle.HasValue && angle.Value != EmbeddedArrays.GetDouble(0) && location != null)
            {
                ITransformMatrix matrix = TransformHelper._buildRotateMatrix(HashHelper._degreeToRadian(angle.Value), location);
                _textView()._transform = matrix;
            }
            else
            {
                _textView()._transform = null;
            }
            _textView()._render(renderer, context);
        }

        public IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
        {
            // Answers only at the element's own z level; any other level returns null right away.
            if (_zLevel != zLevel)
            {
                return null;
            }
            RotatedRectangle rect = _rotatedRectangle();
            // Tests against the rotated shape, so points inside the axis-aligned box but outside
            // the turned text are not hits.
            if (rect != null && GeometryHelper2._shapeContainsPoint(rect, point))
            {
                IHitTestResult result = new ChartPointElement(point, this, this, (ElementType)EmbeddedArrays.GetInt(126), null);
                // A filter can veto the hit; a null filter accepts it.
                if (filter != null && !filter.predicate(result))
                {
                    return null;
                }
                return result;
            }
            return null;
        }

        public string _getText()
        {
            return GetOwner()._title();
        }

        public bool _isHover()
        {
            return isHover;
        }

        public void _updateHover(bool a)
        {
            // Only stores the flag; it raises no event and triggers no redraw.
            if (isHover != a)
            {
                isHover = a;
            }
        }

        public ElementType ElementKind
        {
            get
            {
                // Same element type that _hitTest puts into its results.
                return (ElementType)EmbeddedArrays.GetInt(126);
            }
        }

        public IChartElement3 parent
        {
            get
            {
                return GetOwner();
            }
        }

        public List<IShape> shapes
        {
            get
            {
                // A new list is built on each read, so changes a caller makes to it do not affect
                // the element.
                return new List<IShape>() { (IShape)_rotatedRectangle() };
            }
        }

        public override IInterfaceQueryable queryInterface(string a)
        {
            // The two requested names are compared against resource strings; a match returns this
            // element, and anything else goes to the base lookup.
            if (a == ResourceStrings.LookupString("", 61289) || a == ResourceStrings.LookupString("", 58397))
            {
                return this;
            }
            return base.queryInterface(a);
        }
    }
}
