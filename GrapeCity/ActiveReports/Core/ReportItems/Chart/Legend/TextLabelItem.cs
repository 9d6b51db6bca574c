/*
 * Draws one legend text label. It copies its font and text style from a default style when created
 * and writes that style to the render target on each draw. Style properties stay settable, so
 * later changes apply on the next draw, while the text and position are fixed after construction.
 */
using GcChart = GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class TextLabelItem : ElementBase, ITextNode, IVisualNode
  {
    public TextLabelItem(IContainerNode parentArea, string text, double x, double y, IStyle2 defaultStyle, IRegion clippingRegion, ITransformMatrix transformMatrix)
             : base(parentArea, clippingRegion, transformMatrix)
    {
      Text = text;

      PositionX = x;
      PositionY = y;

      // These are copies of strings and nullable values, so later changes to defaultStyle do not
      // reach this label.
      textOpacity = defaultStyle.textOpacity;
      fontFamily = defaultStyle.fontFamily;
      fontSize = defaultStyle.fontSize;
      fontWeight = defaultStyle.fontWeight;
      fontStyle = defaultStyle.fontStyle;
      textUnderline = defaultStyle.textUnderline;
      textOverline = defaultStyle.textOverline;
      textLineThrough = defaultStyle.textLineThrough;
      textWritingMode = defaultStyle.textWritingMode;
      textFill = defaultStyle.textFill;
    }

    public string Text { get; private set; }
    public double PositionX { get; private set; }
    public double PositionY { get; private set; }

    public double? textOpacity { get; set; }
    public string textFill { get; set; }
    public string fontFamily { get; set; }
    public string fontSize { get; set; }
    public string fontWeight { get; set; }
    public GcChart.FontStyle? fontStyle { get; set; }
    public bool? textOverline { get; set; }
    public bool? textLineThrough { get; set; }
    public bool? textUnderline { get; set; }
    public GcChart.TextWritingMode? textWritingMode { get; set; }

    /// <summary>
    /// Every style property is assigned, nulls included, before renderString, so no value set by a
    /// previously drawn item on the same target carries over. The inherited clipping and transform
    /// are passed along with the text.
    /// </summary>
    public override void draw(IRenderTarget drawingContext)
    {
      drawingContext.fontFamily = fontFamily;
      drawingContext.textOpacity = textOpacity;
      drawingContext.textUnderline = textUnderline;
      drawingContext.textWritingMode = textWritingMode;
      drawingContext.textLineThrough = textLineThrough;
      drawingContext.fontWeight = fontWeight;
      drawingContext.textFill = textFill;
      drawingContext.fontSize = fontSize;
      drawingContext.textOverline = textOverline;
      drawingContext.fontStyle = fontStyle;
      drawingContext.renderString(Text, PositionX, PositionY, clipping, transform);
    }
  }
}
