/*
 * Draws lines that are already measured, such as the metrics a multi-line measurer returns, inside
 * a rectangle. It uses each line's stored text and size and does not measure again. One shared
 * instance is exposed as a static field. Placement matches the multi-line string renderer:
 * horizontal lines stack downward, vertical ones leftward from the right edge, each aligned within
 * the bounds.
 */
using System.Collections.Generic;
using qe = GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class MultiLinesRenderApi : IMultiLinesRenderApi, IRenderApi
  {
    public static readonly  MultiLinesRenderApi _drawMultiLinesRenderApi = new MultiLinesRenderApi();

    private string apiName;

    public MultiLinesRenderApi()
    {
      ApiName = ResourceStrings.LookupString("WYm6PuX2cVh8j6wCqJWXCOPCdg==", 59273);
    }

    private void DrawLines( IRenderContext2 context,  List<ITextLineMetric> lines,  IRectangle bounds,  qe.HAlign align)
    {
      if (lines == null == false)
      {
        TextWritingMode? writingMode = context.textWritingMode;
        if (writingMode == TextWritingMode.Vertical)
        {
          // Each vertical line first moves x left by its own width, so the lines fill from the
          // right edge toward the left.
          double x = bounds.right;
          double top = bounds.top;
          foreach (ITextLineMetric line in lines)
          {
            x -= line.size.width;
            if (align == qe.HAlign.Left)
              context.drawString(line.text, x - line.size.width, top, null, null);
            else if (align == qe.HAlign.Center)
              context.drawString(line.text, x - line.size.width, top + (bounds.height - line.size.height) / 2, null,
                  null);
            else if (align == qe.HAlign.Right)
              context.drawString(line.text, x - line.size.width, top + bounds.height - line.size.height, null, null);
          }
        }
        else
        {
          double left = bounds.left;
          double y = bounds.top;
          foreach (ITextLineMetric line in lines)
          {
            // Each horizontal line first moves y down by its own height. With Right alignment, a
            // bounds width of 100 and a 30-wide line, the line is drawn at left + 70.
            y += line.size.height;
            if (align == qe.HAlign.Left)
              context.drawString(line.text, left, y, null, null);
            else if (align == qe.HAlign.Center)
              context.drawString(line.text, left + (bounds.width - line.size.width) / 2, y, null, null);
            else if (align == qe.HAlign.Right)
              context.drawString(line.text, left + bounds.width - line.size.width, y, null, null);
          }
        }
      }
    }

    /// <summary>
    /// A null list draws nothing. A group is opened only when a clip or transform is given, and it
    /// is closed after all lines are drawn.
    /// </summary>
    public void drawMultiLines( IRenderContext2 context,  List<ITextLineMetric> lines,  IRectangle bounds,  qe.HAlign align,  IRegion clip = null,  ITransformMatrix transform = null)
    {
      if (lines == null == false)
      {
        if (clip == null == false || transform == null == false)
        {
          context.startGroup(null, clip, transform);
          DrawLines(context, lines, bounds, align);
          context.endGroup();
        }
        else
          DrawLines(context, lines, bounds, align);
      }
    }
    public string ApiName {
      get {
        return apiName;
      }
      private set {
        apiName = value;
      }
    }
  }
}
