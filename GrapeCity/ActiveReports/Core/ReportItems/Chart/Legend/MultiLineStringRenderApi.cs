/*
 * Draws a string as several lines inside a rectangle. It gets a multi-line measurer, measures the
 * text against the rectangle's length along the writing direction, then draws each resulting line
 * offset by the lines before it and aligned within the bounds. The drawing is wrapped in a
 * render-context group only when a clip or transform is given.
 */
using System.Collections.Generic;
using qe = GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class MultiLineStringRenderApi : IMultiLineStringRenderApi, IRenderApi
  {
    private PluginRegistry pluginRegistry;

    private string apiName;

    public MultiLineStringRenderApi(PluginRegistry registry)
    {
      ApiName = ResourceStrings.LookupString("wVPrI5nHCQK1c8vNoE8x5BmXvv/En6U4VgveikwS", 63500);
      pluginRegistry = registry;
    }

    /// <summary>
    /// Prefers a measurer that the built-in RenderApiBuilder resolves by a looked-up name from the
    /// stored registry. Only when none is resolved, or it is not an IMultiLineMeasureApi, is a new
    /// MultiLineMeasureApi built with the given wrapper. A resolved measurer therefore never sees
    /// that wrapper.
    /// </summary>
    protected IMultiLineMeasureApi GetMeasureApi( IWordWrapper wordWrapper)
    {
      IRenderApi renderApi = RenderApiBuilder._buildInRenderApiBuilders().renderApi(ResourceStrings.LookupString("Uuuh7QUZzhSb/VRnIjv6PBL98TF6ExBLGK/W9PHD2qH4", 60634), null, pluginRegistry);
      if (renderApi == null == false && renderApi is IMultiLineMeasureApi)
      {
        return renderApi as IMultiLineMeasureApi;
      }
      else
      {
        MultiLineMeasureApi measureApi = new MultiLineMeasureApi(wordWrapper);
        return  measureApi;
      }
    }
    private void DrawLines( IRenderContext2 context,  IWordWrapper wordWrapper,  string text,  IRectangle bounds,  qe.TextOverflow overflow,  qe.HAlign align,  List<string> separators)
    {
      IMultiLineMeasureApi measureApi = GetMeasureApi(wordWrapper);
      // A null writing mode falls into the horizontal branch.
      TextWritingMode? writingMode = context.textWritingMode;
      if (writingMode == TextWritingMode.Vertical)
      {
        IMultiLineMetrics verticalMetrics = measureApi.measureMultiLineString(context, text, bounds.height, overflow, separators);
        // Vertical lines are placed right to left, starting at the right edge and stepping left by
        // each line's width. Alignment then moves a line along the height: Left at the top, Center
        // in the middle, Right at the bottom.
        double x = bounds.right;
        double top = bounds.top;
        foreach (ITextLineMetric line in verticalMetrics.lineMetricsResults)
        {
          x -= line.size.width;
          if (align == qe.HAlign.Left)
            context.drawString(line.text, x - line.size.width, top, null, null);
          else if (align == qe.HAlign.Center)
            context.drawString(line.text, x - line.size.width, top + (bounds.height - line.size.height) / 2, null, null);
          else if (align == qe.HAlign.Right)
            context.drawString(line.text, x - line.size.width, top + (bounds.height - line.size.height), null, null);
        }
      }
      else
      {
        IMultiLineMetrics horizontalMetrics = measureApi.measureMultiLineString(context, text, bounds.width, overflow, separators);
        double left = bounds.left;
        double y = bounds.top;
        foreach (ITextLineMetric line in horizontalMetrics.lineMetricsResults)
        {
          // y moves down by the line's height before drawing, so each line is drawn at the bottom
          // of its slot: two 12-high lines with top 100 are drawn at y 112 and 124. Center with a
          // bounds width of 100 and a 60-wide line draws it at left + 20.
          y += line.size.height;
          if (align == qe.HAlign.Left)
            context.drawString(line.text, left, y, null, null);
          else if (align == qe.HAlign.Center)
            context.drawString(line.text, left + (bounds.width - line.size.width) / 2, y, null, null);
          else if (align == qe.HAlign.Right)
            context.drawString(line.text, left + (bounds.width - line.size.width), y, null, null);
        }
      }
    }

    /// <summary>
    /// Null or empty text draws nothing. startGroup and endGroup bracket the whole drawing so the
    /// clip and transform apply to every line together.
    /// </summary>
    public void drawMultiLineString( IRenderContext2 context,  IWordWrapper wordWrapper,  string text,  IRectangle bounds,  qe.TextOverflow overflow, qe.HAlign align,  IRegion clip = null,  ITransformMatrix transform = null,  List<string> separators = null)
    {
      if (HashHelper._isNullOrEmptyString(text) == false)
      {
        if (clip == null == false || transform == null == false)
        {
          context.startGroup(null, clip, transform);
          DrawLines(context, wordWrapper, text, bounds, overflow, align, separators);
          context.endGroup();
        }
        else
          DrawLines(context, wordWrapper, text, bounds, overflow, align, separators);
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
