/*
 * Base for Sankey node labels: it holds the label text and options, builds one text shape for them
 * on first use, and draws that shape, rotated when both a rotation and a layout point are stored.
 * Subclasses implement _layout and GetElement. The render step and _getRotatedRectangle read back
 * whatever SetLayoutView and SetRotation stored. Style, overflow and alignment are gathered from
 * the label options and from the plot's three option levels. An overlap flag set from outside can
 * hide the label.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

using GrapeCity.ActiveReports.Core;
using System.Numerics;

using GrapeCity.DataVisualization.Options;

internal abstract class LabelElementBase<TNode> : ChartElementBase2<TNode>, ffr, IRotatableLabelView, ITextLabelView, IView, IInterfaceQueryable, IHitTestable
    where TNode : SankeyNodeView
{
    /// <summary>
    /// Anchor point for the rotation; while it is null the render step draws the label unrotated.
    /// </summary>
    private IPoint2 layoutView;
    /// <summary>
    /// Angle handed straight to the rotate matrix; null or 0 means no rotation, and
    /// _getRotatedRectangle treats null as 0.
    /// </summary>
    private double? rotation;
    private ITextView labelElement;
    /// <summary>
    /// Overlap result set from outside through _setOverlap; it stays null until something decides
    /// it.
    /// </summary>
    private bool? overlap;
    protected readonly DataLabelModel labelOptions;
    protected readonly string labelText;

    public LabelElementBase(TNode node, string text, DataLabelModel options) : base(node) {
        labelText = text;
        labelOptions = options;
        labelElement = null;
        layoutView = null;
        rotation = null;
    }

    /// <summary>
    /// Only a definite true hides the label; null or false defer to the base visibility rule.
    /// </summary>
    public override bool _isVisible() {
        if(overlap.HasValue)
        {
            if(overlap.Value)
            {
                return false;
            }
        }
        return base._isVisible();
    }

    public bool? _getOverlap() {
        return overlap;
    }

    public void _setOverlap(bool? value) {
        overlap = value;
    }

    /// <summary>
    /// Uses the text shape's own center and size plus the stored angle; for example, a 40x12 box
    /// centered at (100, 50) with no rotation gives RotatedRectangle(100, 50, 40, 12, 0).
    /// </summary>
    public IRotatedRectShape _getRotatedRectangle() {
        var rectangle = GetLabelElement()._getRectangle();
        var centerX = rectangle.center.x;
        var centerY = rectangle.center.y;
        var width = rectangle.width;
        var height = rectangle.height;
        return new RotatedRectangle(centerX, centerY, width, height, !GetRotation().HasValue ? 0.0 : GetRotation().Value);
    }

    public string _getText() {
        return labelText;
    }

    public abstract void _layout(IChartRenderer renderer, IRenderContext context);

    public IHitTestResult _hitTest(IPoint2 point, int tolerance, IPredicate<IHitTestResult> filter) {
        return null;
    }

    /// <summary>
    /// Builds the text shape once and reuses it, so GetElement() and labelOptions are read for
    /// text, overflow, style and alignment only on the first call.
    /// </summary>
    protected ITextView GetLabelElement() {
        if(labelElement == null)
        {
            labelElement = new TextLabelShape(this, labelText, GetTextOverflow(GetElement(), labelOptions), GetPadding(), GetHorizontalAlignment(), GetVerticalAlignment(), BuildLabelStyle(GetElement(), labelOptions), null, GetTextAlignment(GetElement(), labelOptions), null);
        }
        return labelElement;
    }

    protected abstract TNode GetElement();

    protected IMeasureResult Measure(IChartRenderer renderer, ISize size) {
        return GetLabelElement()._measure(renderer, size);
    }

    /// <summary>
    /// Falls back to 30 when the options carry no maxWidth; options must be non-null here.
    /// </summary>
    protected double GetMaxWidth(DataLabelModel options) {
        var maxWidth = options.maxWidth;
        if(!maxWidth.HasValue)
        {
            return 30.0;
        }
        return maxWidth.Value;
    }

    /// <summary>
    /// Auto becomes NearCenter; null options, or a missing value, fall to the NearCenter default
    /// given to EnumHelper; any other configured position is returned unchanged.
    /// </summary>
    protected TextPosition GetTextPosition(DataLabelModel options) {
        TextPosition? position = null;
        if(options != null)
        {
            var configured = options.position;
            position = configured == TextPosition.Auto ? TextPosition.NearCenter : options.position;
        }
        return EnumHelper._toNonNullEnum(position, TextPosition.NearCenter);
    }

    /// <summary>
    /// Auto is treated like Top, and any placement not listed keeps the starting value Both.
    /// </summary>
    protected Position GetPosition(Placement placement) {
        var position = Position.Both;
        switch(placement)
        {
        case Placement.Auto:
        case Placement.Top:
            position = Position.Top;
            break;
        case Placement.Left:
            position = Position.Left;
            break;
        case Placement.Right:
            position = Position.Right;
            break;
        case Placement.Bottom:
            position = Position.Bottom;
            break;
        }
        return position;
    }

    protected IPoint2 GetLayoutView() {
        return layoutView;
    }

    protected void SetLayoutView(IPoint2 value) {
        layoutView = value;
    }

    protected double? GetRotation() {
        return rotation;
    }

    protected void SetRotation(double? value) {
        rotation = value;
    }

    /// <summary>
    /// Converts the configured angle from degrees with HashHelper; it returns null when the options
    /// or the angle are missing, so callers can tell no angle from 0.
    /// </summary>
    protected double? GetRotationRadians(DataLabelModel options) {
        if(options != null)
        {
            var angle = options.angle;
            if(angle.HasValue)
            {
                return new double?(HashHelper._degreeToRadian(angle.Value));
            }
        }
        return null;
    }

    /// <summary>
    /// A rotate matrix around the layout point is built only when both the point and a nonzero
    /// angle exist; otherwise the transform is set to null, which also clears a matrix left on the
    /// cached shape by an earlier render.
    /// </summary>
    protected override void __nb50c70715eb4c08cb9cacfe3(IChartRenderer renderer, IRenderContext context) {
        var angle = GetRotation();
        var center = GetLayoutView();
        ITransformMatrix transform = null;
        if(center != null && angle.HasValue)
        {
            if(angle.Value != 0.0)
            {
                transform = TransformHelper._buildRotateMatrix(angle.Value, center);
            }
        }
        GetLabelElement()._transform = transform;
        GetLabelElement()._render(renderer, context);
    }

    /// <summary>
    /// Layers the style in three groups. Text style comes from the global config, the plot area,
    /// the plot config and then the label options. Fill starts as none and then takes the global,
    /// plot-area and label styles. Stroke starts from the default border with the node's palette
    /// color and then takes the same three line styles. The label options go last in each group,
    /// and options is dereferenced directly, so it must not be null here.
    /// </summary>
    private IStyle2 BuildLabelStyle(TNode node, DataLabelModel options) {
        var style = StyleBuilder._buildStyle(null, null, null, null, null, null, null);
        var plotView = node._getSankeyPlotView();
        ChartStyleConverter._applyTextStyleOption(style, plotView._getPlotDefinition()._getDvConfigOption().textStyle);
        ChartStyleConverter._applyTextStyleOption(style, plotView._getPlotDefinition()._getPlotAreaOption().textStyle);
        ChartStyleConverter._applyTextStyleOption(style, plotView._getPlotDefinition()._plotConfigOption.textStyle);
        ChartStyleConverter._applyTextStyleOption(style, options.textStyle);
        StyleBuilder._applyFill(style, ChartColor._none());
        ChartStyleConverter._applyFillStyleFromStyleOption(style, plotView._getPlotDefinition()._getDvConfigOption().style);
        ChartStyleConverter._applyFillStyleFromStyleOption(style, plotView._getPlotDefinition()._getPlotAreaOption().style);
        ChartStyleConverter._applyFillStyleFromStyleOption(style, options.style);
        StyleBuilder._applyStyle(style, ChartDefaults._defaultBorderStyle());
        StyleBuilder._applyStroke(style, GetPaletteColor(node));
        ChartStyleConverter._applyLineStyleFromStyleOption(style, plotView._getPlotDefinition()._getDvConfigOption().style);
        ChartStyleConverter._applyLineStyleFromStyleOption(style, plotView._getPlotDefinition()._getPlotAreaOption().style);
        ChartStyleConverter._applyLineStyleFromStyleOption(style, options.style);
        return style;
    }

    protected IColor GetPaletteColor(TNode node) {
        return node._paletteColor;
    }

    /// <summary>
    /// Searches from the most specific level outward: label options, plot config, plot area, then
    /// the global config. The first level that sets an overflow wins, and Ellipsis is used when
    /// none does. This is the reverse of the order in which BuildLabelStyle applies text styles.
    /// </summary>
    private TextOverflow GetTextOverflow(TNode node, DataLabelModel options) {
        var plotView = node._getSankeyPlotView();
        var overflow = (TextOverflow?)

        (options == null || options.textStyle == null ? null : options.textStyle.overflow);
        var definition = plotView._getPlotDefinition();
        if(!overflow.HasValue && definition._plotConfigOption.textStyle != null)
        {
            overflow = definition._plotConfigOption.textStyle.overflow;
        }
        if(!overflow.HasValue && definition._getPlotAreaOption().textStyle != null)
        {
            overflow = definition._getPlotAreaOption().textStyle.overflow;
        }
        if(!overflow.HasValue && definition._getDvConfigOption().textStyle != null)
        {
            overflow = definition._getDvConfigOption().textStyle.overflow;
        }
        return EnumHelper._toNonNullEnum(overflow, TextOverflow.Ellipsis);
    }

    /// <summary>
    /// Fixed padding of 2 on every side, independent of the label options.
    /// </summary>
    private PaddingOption GetPadding() {
        var padding = 2.0;
        return PaddingBuilder._buildPadding(new double?(padding), new double?(padding), new double?(padding), new double?(padding));
    }

    private HAlign GetHorizontalAlignment() {
        return HAlign.Center;
    }

    private VAlign GetVerticalAlignment() {
        return VAlign.Middle;
    }

    /// <summary>
    /// Uses the same lookup order as GetTextOverflow but has no default: it returns null when no
    /// level sets an alignment and passes that null to the text shape.
    /// </summary>
    private HAlign? GetTextAlignment(TNode node, DataLabelModel options) {
        var plotView = node._getSankeyPlotView();
        var alignment = (HAlign?)

        (options == null || options.textStyle == null ? null : options.textStyle.alignment);
        var definition = plotView._getPlotDefinition();
        if(!alignment.HasValue && definition._plotConfigOption.textStyle != null)
        {
            alignment = definition._plotConfigOption.textStyle.alignment;
        }
        if(!alignment.HasValue && definition._getPlotAreaOption().textStyle != null)
        {
            alignment = definition._getPlotAreaOption().textStyle.alignment;
        }
        if(!alignment.HasValue && definition._getDvConfigOption().textStyle != null)
        {
            alignment = definition._getDvConfigOption().textStyle.alignment;
        }
        return alignment;
    }
}
