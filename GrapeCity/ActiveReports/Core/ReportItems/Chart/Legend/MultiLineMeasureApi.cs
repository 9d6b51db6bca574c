/*
 * Measures text for multi-line layout. measureMultiLineString splits the text into lines, then
 * wraps, shrinks or keeps each line as the overflow mode says, and adds the line sizes into one
 * bounding size. Wrapping uses the IWordWrapper given at construction. Shrinking uses a prefix
 * search in ShrinkLine that trims a line until it fits with a looked-up suffix appended. Line
 * sizes come from MeasureText. maxSize is compared with height in vertical writing mode and with
 * width otherwise.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using qe = GrapeCity.DataVisualization.Options;
using ps = System.Diagnostics.Debug;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class MultiLineMeasureApi : IMultiLineMeasureApi, IRenderApi
  {
    private IWordWrapper wordWrapper;

    private string apiName;

    public MultiLineMeasureApi( IWordWrapper wrapper)
    {
      wordWrapPolicy = wrapper;
      // The name comes from a looked-up resource string and is exposed read-only through ApiName.
      ApiName = ResourceStrings.LookupString("WYm6PuX2iVhslat8tp550WKtsA==", 62394);
    }

    /// <summary>
    /// Each string the wrapper yields becomes one metric, measured on its own and kept in the
    /// wrapper's order.
    /// </summary>
    private List<ITextLineMetric> WrapLines( IRenderContext2 context,  IWordWrapper wrapper,  string text,  double maxSize,  List<string> separators)
    {
      List<ITextLineMetric> lines = new List<ITextLineMetric>();
      foreach (string line in wrapper.buildWrappedStrings(context, text, maxSize, separators).lines)
      {
        ArrayExtensions.Append<ITextLineMetric>(lines, new ITextLineMetric[]{new TextSizeInfo(line, MeasureText(context, line))});
      }

      return  lines;
    }

    /// <summary>
    /// Returns the text unchanged if it already fits. Otherwise it looks for the longest prefix
    /// that fits with the suffix appended. step starts at the full length: a fit grows the prefix
    /// by step, and a miss halves step (floored, at least 1) until a miss at step 1 ends the
    /// search. With 10 characters where at most 8 fit, it tries 10, 5, 10, 7, 10, 8, 10, 9 and
    /// keeps 8.
    /// </summary>
    private ITextLineMetric ShrinkLine( IRenderContext2 context,  string text,  double maxSize)
    {
      bool vertical = context.textWritingMode == TextWritingMode.Vertical;
      ISize size = MeasureText(context, text);
      if (vertical && size.height <= maxSize || vertical == false && size.width <= maxSize)
        return new TextSizeInfo(text, size);
      ISize fittedSize = GeometryFactory.buildSize(0, 0);
      string fittedText = "";
      double fittedLength = 0;
      double step = text.Length;
      do
      {
        string candidate = StringUtil.substring(text, 0, fittedLength + step) + ResourceStrings.LookupString("5KVRHmVPzA==", 62529);
        size = MeasureText(context, candidate);
        if (vertical && size.height <= maxSize || vertical == false && size.width <= maxSize)
        {
          fittedLength += step;
          // After a fit, step becomes all remaining characters, so the next candidate is the whole
          // text again before any halving.
          step = text.Length - fittedLength;
          fittedText = candidate;
          fittedSize = size;
        }
        else if (step == 1)
          break;
        else if (step > 0)
        {
          step = Math.Floor(step / 2);
          if (step < 1)
            step = 1;
        }
      } while (step > 0);
      // No prefix fit. It falls back in turn to one character plus the suffix, the suffix alone,
      // and then two other looked-up strings. If none of these fits, it returns empty text with
      // zero width and the last measured height.
      if (fittedLength <= 0)
      {
        fittedLength = 1;
        size = MeasureText(context, StringUtil.substring(text, 0, fittedLength) + ResourceStrings.LookupString("5KVRHmVPzA==", 62529));
        if (vertical && size.height <= maxSize || vertical == false && size.width <= maxSize)
          return new TextSizeInfo(StringUtil.substring(text, 0, fittedLength) + ResourceStrings.LookupString("5KVRHmVPzA==", 62529), size);
        size = MeasureText(context, ResourceStrings.LookupString("5KVRHmVPzA==", 62529));
        if (vertical && size.height <= maxSize || vertical == false && size.width <= maxSize)
          return new TextSizeInfo(ResourceStrings.LookupString("5KVRHmVPzA==", 62529), size);
        size = MeasureText(context, ResourceStrings.LookupString("5KVRHmVPzA==", 61407));
        if (vertical && size.height <= maxSize || vertical == false && size.width <= maxSize)
          return new TextSizeInfo(ResourceStrings.LookupString("5KVRHmVPzA==", 61407), size);
        size = MeasureText(context, ResourceStrings.LookupString("5KVRHmVPzA==", 61718));
        if (vertical && size.height <= maxSize || vertical == false && size.width <= maxSize)
          return new TextSizeInfo(ResourceStrings.LookupString("5KVRHmVPzA==", 61718), size);
        else
          return new TextSizeInfo("", GeometryFactory.buildSize(0, size.height));
      }
      return new TextSizeInfo(fittedText, fittedSize);
    }

    /// <summary>
    /// Empty text is measured as a looked-up string, and then its extent along the writing
    /// direction is set to zero. An empty line thus keeps a line's cross size but takes no length.
    /// </summary>
    private ISize MeasureText( IRenderContext2 context,  string text)
    {
      if (text.Length <= 0)
      {
        ISize size = context.measureString(ResourceStrings.LookupString("5KVRHmVP", 62911));
        if (context.textWritingMode == TextWritingMode.Vertical)
          size.height = 0;
        else
          size.width = 0;
        return  size;
      }
      else
        return context.measureString(text);
    }
    public IWordWrapper wordWrapPolicy {
      get {
        return wordWrapper;
      }
      private set {
        wordWrapper = value;
      }
    }

    /// <summary>
    /// Null text returns no lines and a 0x0 size. Empty text returns one empty line whose size is
    /// also the total.
    /// </summary>
    public IMultiLineMetrics measureMultiLineString( IRenderContext2 context,  string text,  double maxSize,  qe.TextOverflow overflow,  List<string> separators)
    {
      if (text != null == false)
        return new LineMetricsCollection(new List<ITextLineMetric>(), GeometryFactory.buildSize(0, 0));
      bool vertical = context.textWritingMode == TextWritingMode.Vertical;
      if (text.Length <= 0)
      {
        ITextLineMetric emptyLine = new TextSizeInfo("", MeasureText(context, ResourceStrings.LookupString("ylBRJSIBPOTNsf6mSm0bMQ==", 63702)));
        return new LineMetricsCollection(new List<ITextLineMetric>(){emptyLine}, emptyLine.size);
      }
      LineMetricsCollection metrics = new LineMetricsCollection(new List<ITextLineMetric>(), GeometryFactory.buildSize(0, 0));
      // Each piece from the split is handled on its own. A wrapped piece may add several metrics,
      // while shrink and the default mode add exactly one each.
      foreach (string line in StringUtil.split(text, ResourceStrings.LookupString("Qw==", 63243)))
      {
        if (overflow == qe.TextOverflow.Wrap)
          ArrayExtensions.Append<ITextLineMetric>(metrics.lineMetricsResults, ArrayExtensions.toArray<ITextLineMetric>(WrapLines(context, wordWrapPolicy, line, maxSize, separators)));
        else if (overflow == qe.TextOverflow.Shrink)
        {
          List<ITextLineMetric> shrinkTarget = metrics.lineMetricsResults;
          ITextLineMetric[] shrunk = new ITextLineMetric[1];
          shrunk[0] = ShrinkLine(context, line, maxSize);
          ArrayExtensions.Append<ITextLineMetric>(shrinkTarget, shrunk);
        }
        else
        {
          // Any other overflow mode keeps the line whole, even when it is longer than maxSize.
          List<ITextLineMetric> target = metrics.lineMetricsResults;
          ITextLineMetric[] measured = new ITextLineMetric[1];
          measured[0] = new TextSizeInfo(line, MeasureText(context, line));
          ArrayExtensions.Append<ITextLineMetric>(target, measured);
        }
      }

      // Lines stack across the writing direction. Horizontally the heights add and the width is
      // the widest line, so 40x12 and 60x12 give 60x24. Vertically the widths add and the height
      // is the tallest line.
      foreach (ITextLineMetric lineMetric in metrics.lineMetricsResults)
      {
        if (vertical)
        {
          metrics.size.width += lineMetric.size.width;
          if (metrics.size.height < lineMetric.size.height)
            metrics.size.height = lineMetric.size.height;
        }
        else
        {
          metrics.size.height += lineMetric.size.height;
          if (metrics.size.width < lineMetric.size.width)
            metrics.size.width = lineMetric.size.width;
        }
      }

      return  metrics;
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
