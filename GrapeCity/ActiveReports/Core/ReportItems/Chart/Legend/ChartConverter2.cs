/*
 * Turns a chart region read by the legacy chart serializer into a Chart model, and exposes a
 * serializer that performs that read-then-convert step. ConvertToChart copies the region's layout
 * and data properties, converts the plots, then changes those plots in place: bar settings, X-axis
 * label fields, legend styles, titles and rule expressions. The index loops assume chart.Plots
 * lines up one-to-one with region.Plots, so plot conversion must come first. Writing does not use
 * the wrapped reader's serializer; it goes through ChartSerializers.Instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  using System;
  using System.Collections.Generic;
  using System.Linq;
  using System.Xml;
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
  using GrapeCity.ActiveReports.Core.ReportItems.Chart.Rendering;
  using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
  using GrapeCity.ActiveReports.PageReportModel;
  using GrapeCity.ActiveReports.Rdl.Tools;
  using GrapeCity.Enterprise.Data.Expressions;
  using GrapeCity.Enterprise.Data.Expressions.Evaluation;

  internal static class ChartConverter2
  {
    internal static Chart ConvertToChart(ChartRegion region)
    {
      var chart = new Chart
      {
        Action = region.Action,
        AccessibleDescription = region.AccessibleDescription,
        Bookmark = region.Bookmark,
        DataElementName = region.DataElementName,
        DataElementOutput = region.DataElementOutput,
        DataSetName = region.DataSetName,
        FixedHeight = region.FixedHeight,
        FixedWidth = region.FixedWidth,
        Footer = HeaderFooterConverter.Convert(region.Footer),
        Header = HeaderFooterConverter.Convert(region.Header),
        Height = region.Height,
        KeepTogether = region.KeepTogether,
        Label = region.Label,
        LayerName = region.LayerName,
        Left = region.Left,
        LinkToChild = region.LinkToChild,
        Name = region.Name,
        NewPage = region.NewPage,
        NewSection = region.NewSection,
        NoRows = region.NoRows,
        PageBreakAtEnd = region.PageBreakAtEnd,
        PageBreakAtStart = region.PageBreakAtStart,
        PageName = region.PageName,
        Palette = ChartConverter3.ConvertPalette(region.Palette),
        PlotArea = PlotAreaConverter.Convert(region.PlotArea),
        Style = region.Style,
        ToolTip = region.ToolTip,
        Top = region.Top,
        Visibility = region.Visibility,
        Width = region.Width,
        ZIndex = region.ZIndex,
      };

      // Custom entries go through a palette-aware conversion; the other collections below are
      // added as they are.
      chart.CustomProperties.AddRange(ChartUtilities.ConvertCustomWithPaletteToCustomProperties(region.Custom));
      chart.CustomPalette.AddRange(region.CustomPalette);
      chart.DataSetParameters.AddRange(region.DataSetParameters);
      chart.Filters.AddRange(region.Filters);
      chart.Plots.AddRange(CollectionConverter
        .Convert<ChartSeries5, Plot>(region.Plots, PlotConverter.Convert));
      // A setting on the plot wins; the region-level bar value only fills settings left null. For
      // example, if a plot's Width is null and region.Bar.Width is 0.5, the plot ends with 0.5,
      // while a plot Width of 0.8 stays 0.8.
      foreach (var plot in chart.Plots)
      {
        plot.Config.Bar.Width = plot.Config.Bar.Width != null ? plot.Config.Bar.Width : region.Bar.Width;
        plot.Config.Bar.NeckHeight = plot.Config.Bar.NeckHeight != null ? plot.Config.Bar.NeckHeight : region.Bar.NeckHeight;
        plot.Config.Bar.BottomWidth = plot.Config.Bar.BottomWidth != null ? plot.Config.Bar.BottomWidth : region.Bar.BottomWidth;
        plot.Config.Bar.TopWidth = plot.Config.Bar.TopWidth != null ? plot.Config.Bar.TopWidth : region.Bar.TopWidth;
        plot.Config.Bar.Overlap = plot.Config.Bar.Overlap != null ? plot.Config.Bar.Overlap : region.Bar.Overlap;
      }

      // Every plot named in an X axis's Plots list gets that axis's LabelField on its first
      // category grouping. A plot listed on several X axes keeps the label of the last such axis.
      foreach (var axis in region.PlotArea.Axes.Where(item => item.Type == AxisType.X))
      {
        var plots = axis.Plots;
        foreach (var plot in chart.Plots.Where(item => plots.Contains(item.Name)).ToList())
        {
          if (plot.CategoryGroupings.Any())
          {
            plot.CategoryGroupings.First().Label = axis.LabelField;
          }
        }
      }

      // These queries are lazy and re-run on each Any or First call. Only the first legend of each
      // type is used for styling.
      var colorLegends = region.PlotArea.Legends.Where(legend => legend.Type == LegendType.Color);
      var shapeLegends = region.PlotArea.Legends.Where(legend => legend.Type == LegendType.Shape);
      var sizeLegends = region.PlotArea.Legends.Where(legend => legend.Type == LegendType.Size);
      foreach (var plot in chart.Plots)
      {
        if (sizeLegends.Any())
        {
          LegendSeriesStyleCopier.CopyStyles(sizeLegends.First(), plot.SizeSeries, region.Legend);
        }

        // Shape styling runs when a shape legend exists, when the shape series groups by series,
        // or when it is Custom with a field set. Without a shape legend, null is passed in place
        // of the legend and only region.Legend is supplied.
        if (shapeLegends.Any() || plot.ShapeSeries.Mode == LegendMode.SeriesGroups || (plot.ShapeSeries.Mode == LegendMode.Custom && !plot.ShapeSeries.Field.IsNullOrEmpty()))
        {
          if (shapeLegends.Any())
          {
            LegendSeriesStyleCopier.CopyStyles(shapeLegends.First(), plot.ShapeSeries, region.Legend);
          }
          else
          {
            LegendStyleCopier.CopyStyles(null, plot.ShapeSeries, region.Legend);
          }
        }

        if (colorLegends.Any())
        {
          // Color series in DataValues mode are styled with LegendStyleCopier; every other mode
          // uses the series-specific copier.
          if (plot.ColorSeries.Mode == LegendMode.DataValues)
          {
            LegendStyleCopier.CopyStyles(colorLegends.First(), plot.ColorSeries, region.Legend);
          }
          else
          {
            LegendSeriesStyleCopier.CopyStyles(colorLegends.First(), plot.ColorSeries, region.Legend);
          }
        }
      }

      // With no legends at all, all three series get default styling from region.Legend. Their
      // titles come from the display name of the first field of each encoding. A DataValues color
      // series keeps its title.
      if (region.PlotArea.Legends.Count == 0)
      {
        foreach (var plot in chart.Plots)
        {
          LegendStyleCopier.CopyStyles(null, plot.ColorSeries, region.Legend);
          LegendStyleCopier.CopyStyles(null, plot.ShapeSeries, region.Legend);
          LegendStyleCopier.CopyStyles(null, plot.SizeSeries, region.Legend);
        }

        for (int i = 0; i < region.Plots.Count; i++)
        {
          if (chart.Plots[i].ColorSeries.Mode != LegendMode.DataValues)
          {
            chart.Plots[i].ColorSeries.Title = GetTitle(region.Plots[i].Encodings.Color.Field.Items.FirstOrDefault()?.Value);
          }

          chart.Plots[i].ShapeSeries.Title = GetTitle(region.Plots[i].Encodings.Shape.Field.Items.FirstOrDefault()?.Value);
          chart.Plots[i].SizeSeries.Title = GetTitle(region.Plots[i].Encodings.Size.Field.Items.FirstOrDefault()?.Value);
        }
      }

      // Plots with no rules, or with no data series to write into, are skipped. Otherwise every
      // TargetProperty value gets its own pass over the rules.
      for (int i = 0; i < region.Plots.Count; i++)
      {
        if (region.Plots[i].Config.Rules.Count == 0 || chart.Plots[i].DataSeries.Count == 0)
        {
          continue;
        }

        foreach (TargetProperty target in Enum.GetValues(typeof(TargetProperty)))
        {
          ApplyRules(target, region.Plots[i], chart.Plots[i], chart);
        }
      }

      // For gauges, the color series visibility follows the region legend's Hidden flag.
      foreach (var plot in chart.Plots)
      {
        if (plot.Type == PlotType.Gauge)
        {
          plot.ColorSeries.Hidden = region.Legend.Hidden;
        }
      }

      return chart;
    }

    /// <summary>
    /// A null or empty field gives an empty title; otherwise the field's display name is used.
    /// </summary>
    private static ExpressionInfo GetTitle(ExpressionInfo field)
    {
      if (field.IsNullOrEmpty())
      {
        return string.Empty;
      }

      return field.GetDisplayName();
    }

    /// <summary>
    /// For each data series, builds a comma-joined list of condition and value pairs from the rules
    /// that target the given property, then hands it to ChartSeriesExpressions. For example, rules
    /// (A, red) then (B, blue) are reversed to give ",B,\"blue\",A,\"red\"", which is trimmed to
    /// B,"blue",A,"red".
    /// </summary>
    private static void ApplyRules(TargetProperty property, ChartSeries5 source, Plot plot, Chart chart)
    {
      // Empty or inherited values become the literal null. Non-constant expressions, or ones
      // referencing Fields!, pass through raw. Other constants are quoted as string literals.
      Func<ExpressionInfo, string> toText = expression =>
      {
        if (expression.IsEmptyString || expression.IsInheritedValue())
        {
          return "null";
        }

        if (!expression.IsConstant || expression.Expression.Contains("Fields!"))
        {
          return expression.Expression;
        }

        return "\"" + expression.Expression + "\"";
      };
      var rules = source.Config.Rules.Where(item => item.RuleProperties.Any(p => p.TargetProperty == property)).ToList();
      // Reversing makes later rules appear first in the joined list and in consts.
      rules.Reverse();
      var consts = new List<ExpressionInfo>();
      bool isConst = false;
      foreach (var series in plot.DataSeries)
      {
        // The constant state and the pair list are reset for each data series, so one series'
        // results never leak into the next.
        isConst = false;
        consts.Clear();
        var param = string.Empty;
        var arg = string.Empty;
        foreach (var rule in rules)
        {
          string conv = ChartSeriesExpressions.ConvertToExpression(rule, series, plot, chart);
          var pa = rule.RuleProperties.Where(p => p.TargetProperty == property).FirstOrDefault()?.Value;

          // For template properties, encoding placeholders and then field-value placeholders are
          // rewritten. arg receives the out value of the last rule processed.
          if (property == TargetProperty.LabelTemplate)
          {
            pa = ChartTemplateConverter.ConvertFieldValueTemplates(ChartTemplateConverter.ConvertEncodingTemplates((string)pa, source, plot, out arg), series, plot);
          }

          if (property == TargetProperty.TooltipTemplate)
          {
            pa = ChartTemplateConverter.ConvertFieldValueTemplates(ChartTemplateConverter.ConvertEncodingTemplates((string)pa, source, plot, out arg), series, plot);
          }

          // For a gauge with a constant first value and a condition that does not reference
          // Fields, the condition is evaluated now. True records the rule's value and false
          // records null. Any boolean result switches this series to the constant path.
          if (plot.Type == PlotType.Gauge)
          {
            if (series.Values.FirstOrDefault()?.Value != null && series.Values.FirstOrDefault().Value.IsConstant && !conv.Contains("Fields"))
            {
              var value = (ExpressionInfo.FromString("=" + conv)).EvalConst(false);
              if (value is bool)
              {
                var val = (bool)value;
                isConst = true;
                consts.Add(val ? pa : null);
              }
            }
          }

          if (!string.IsNullOrEmpty(conv) && pa != null && !pa.IsEmptyString)
          {
            param += $",{conv},{toText(pa)}";
          }
        }

        // On the constant path, the first true entry in reversed order is applied, which is the
        // last matching rule in the original order. Otherwise the joined list is applied with its
        // edge commas trimmed.
        if (isConst)
        {
          ChartSeriesExpressions.ApplyConst(consts.FirstOrDefault(item => item != null), series, property, arg);
        }
        else
        {
          ChartSeriesExpressions.ApplyToDataSeries(param.Trim(new[] { ',' }), series, property, arg);
        }
      }
    }

    /// <summary>
    /// Wraps a serializer so that objects it reads are passed through converter, and reports T1 as
    /// the object type.
    /// </summary>
    private static IXmlItemSerializer WithConversion<T0, T1>(this IXmlItemSerializer serializer, Func<T0, T1> converter)
    {
      return new ConvertingXmlItemSerializer<T0, T1>(serializer, typeof(T1), converter);
    }

    /// <summary>
    /// A null region read from XML stays null instead of being converted.
    /// </summary>
    public static readonly IXmlItemSerializer Instance = DvChartSerializer.Instance.WithConversion<ChartRegion, Chart>(region => region == null ? null : ConvertToChart(region));

    /// <summary>
    /// Delegates the element name and namespace to the wrapped serializer and always reports itself
    /// as a legacy serializer.
    /// </summary>
    private class ConvertingXmlItemSerializer<T0, T1> : IXmlItemSerializer
    {
      private IXmlItemSerializer inner;
      private Func<T0, T1> converter;
      private readonly Type objectType;

      public ConvertingXmlItemSerializer(IXmlItemSerializer serializer, Type type, Func<T0, T1> convert)
      {
        this.inner = serializer;
        this.converter = convert;
        this.objectType = type;
      }

      public void Write(XmlWriter writer, object value)
      {
        ChartSerializers.Instance.Write(writer, value);
      }

      public object Read(XmlReader reader)
      {
        // The inner result is cast to T0 before conversion; an object of another type makes this
        // cast throw.
        T0 item = (T0)inner.Read(reader);
        return converter(item);
      }

      public Type ObjectType
      {
        get
        {
          return objectType;
        }
      }

      public string ElementName
      {
        get
        {
          return inner.ElementName;
        }
      }

      public string Namespace
      {
        get
        {
          return inner.Namespace;
        }
      }

      public bool IsLegacySerializer
      {
        get
        {
          return true;
        }
      }
    }
  }
}
