/*
 * Picks the shape drawn for a data label's text from the option's shape type. It returns a bubble
 * callout, a line label, or by default an IJunctionHostAlt that uses the given style, with styles
 * copied from the option.
 */
using System;
using GrapeCity.DataVisualization.Chart.Components.Models;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class DataLabelFactory
  {
    public static IJunctionSource _build(ITextContent content, AnnotationOption option, IStyle2 style)
    {
      System.Nullable<GrapeCity.DataVisualization.Options.DataLabelShapeType> shape = option.shape;
      // A null shape fails both checks and falls through to the default host.
      if (shape.GetValueOrDefault() == (GrapeCity.DataVisualization.Options.DataLabelShapeType)EmbeddedArrays.GetInt(0) && shape.HasValue)
      {
        BubbleCalloutShape bubble = new BubbleCalloutShape(content.Text)
        {
          backgroundStyle = option.style,
          textStyle = option.textStyle
        };
        // The layouter is built after the shape exists because the factory receives the shape
        // itself; line labels get no layouter.
        bubble.junctionLayouter = LabelLayouterFactory._build(option, bubble);
        return bubble;
      }
      shape = option.shape;
      if (shape.GetValueOrDefault() == GrapeCity.DataVisualization.Options.DataLabelShapeType.Line && shape.HasValue)
        return new LineLabelShape(content.Text)
        {
          textStyle = option.textStyle,
          backgroundStyle = option.style
        };
      IJunctionHostAlt host = new IJunctionHostAlt(content.Text, style);
      host.junctionLayouter = LabelLayouterFactory._build(option, host);
      host.backgroundStyle = option.style;
      return host;
    }
  }
}
