/*
 * Completes an axis definition from a parallel-axis option by filling each axis setting that the
 * axis leaves unset, while settings it already has stay as they are. Value and reference
 * properties are copied one at a time, only when the axis value is null and the option's is not.
 * Rules from the option are added to the axis's own list. Style, text-style and padding
 * sub-objects are then combined by private helpers that fill gaps field by field, so the axis is
 * changed in place and may end up sharing objects with the option.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Options;

#nullable disable
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class ParallelAxisMerger
  {
    /// <summary>
    /// object1 is the target and is mutated, while object2 only supplies defaults. For example,
    /// with object1.logBase null and object2.logBase 10, object1 gets 10; with object1.logBase 2 it
    /// stays 2. object2 is read without a null check, so it must not be null.
    /// </summary>
    public static void _mergeFromParallelAxisOption(
      IAxis2 object1,
      ParallelAxisOption object2)
    {
      bool? axisLine1 = object1.axisLine;
      // The conditional rebuilds the same nullable, so the test is just whether object1 has no
      // axisLine; the same pattern repeats for each value-type property below.
      if (!(axisLine1.HasValue ? new bool?(axisLine1.GetValueOrDefault()) : new bool?()).HasValue)
      {
        axisLine1 = object2.axisLine;
        if (axisLine1.HasValue)
          object1.axisLine = object2.axisLine;
      }
      DateMode? dateMode = object1.dateMode;
      if (!(dateMode.HasValue ? new DateMode?(dateMode.GetValueOrDefault()) : new DateMode?()).HasValue)
      {
        dateMode = object2.dateMode;
        if (dateMode.HasValue)
          object1.dateMode = object2.dateMode;
      }
      // Reference-typed settings use a plain null check instead; the reference is assigned, not
      // copied, so object1 and object2 then hold the same instance.
      if (object1.labelTemplate == null)
      {
        if (object2.labelTemplate != null)
          object1.labelTemplate = object2.labelTemplate;
      }
      AxisPosition? labels1 = object1.labels;
      if (!(labels1.HasValue ? new AxisPosition?(labels1.GetValueOrDefault()) : new AxisPosition?()).HasValue)
      {
        labels1 = object2.labels;
        if (labels1.HasValue)
          object1.labels = object2.labels;
      }
      double? logBase1 = object1.logBase;
      if (!(logBase1.HasValue ? new double?(logBase1.GetValueOrDefault()) : new double?()).HasValue)
      {
        logBase1 = object2.logBase;
        if (logBase1.HasValue)
          object1.logBase = object2.logBase;
      }
      double? majorTickSize1 = object1.majorTickSize;
      if (!(majorTickSize1.HasValue ? new double?(majorTickSize1.GetValueOrDefault()) : new double?()).HasValue)
      {
        majorTickSize1 = object2.majorTickSize;
        if (majorTickSize1.HasValue)
          object1.majorTickSize = object2.majorTickSize;
      }
      TickMark? majorTicks1 = object1.majorTicks;
      if (!(majorTicks1.HasValue ? new TickMark?(majorTicks1.GetValueOrDefault()) : new TickMark?()).HasValue)
      {
        majorTicks1 = object2.majorTicks;
        if (majorTicks1.HasValue)
          object1.majorTicks = object2.majorTicks;
      }
      if (object1.majorUnit == null)
      {
        if (object2.majorUnit != null)
          object1.majorUnit = object2.majorUnit;
      }
      double? minorTickSize1 = object1.minorTickSize;
      if (!(minorTickSize1.HasValue ? new double?(minorTickSize1.GetValueOrDefault()) : new double?()).HasValue)
      {
        minorTickSize1 = object2.minorTickSize;
        if (minorTickSize1.HasValue)
          object1.minorTickSize = object2.minorTickSize;
      }
      TickMark? minorTicks1 = object1.minorTicks;
      if (!(minorTicks1.HasValue ? new TickMark?(minorTicks1.GetValueOrDefault()) : new TickMark?()).HasValue)
      {
        minorTicks1 = object2.minorTicks;
        if (minorTicks1.HasValue)
          object1.minorTicks = object2.minorTicks;
      }
      if (object1.minorUnit == null)
      {
        if (object2.minorUnit != null)
          object1.minorUnit = object2.minorUnit;
      }
      if (object1.max == null)
      {
        if (object2.max != null)
          object1.max = object2.max;
      }
      if (object1.min == null)
      {
        if (object2.min != null)
          object1.min = object2.min;
      }
      OverlappingLabels? overlappingLabels1 = object1.overlappingLabels;
      if (!(overlappingLabels1.HasValue ? new OverlappingLabels?(overlappingLabels1.GetValueOrDefault()) : new OverlappingLabels?()).HasValue)
      {
        overlappingLabels1 = object2.overlappingLabels;
        if (overlappingLabels1.HasValue)
          object1.overlappingLabels = object2.overlappingLabels;
      }
      bool? reversed1 = object1.reversed;
      if (!(reversed1.HasValue ? new bool?(reversed1.GetValueOrDefault()) : new bool?()).HasValue)
      {
        reversed1 = object2.reversed;
        if (reversed1.HasValue)
          object1.reversed = object2.reversed;
      }
      // Rules are the one setting that combines instead of filling a gap. When object2 has any
      // rules, they are handed to ArrayExtensions.unshift on object1's list, which is created
      // first if it is null, so object1's existing rules are kept. A null or empty list on object2
      // leaves object1.rules untouched, even when it is null.
      if (object2.rules != null && object2.rules.Count > 0)
      {
        if (object1.rules == null)
          object1.rules = new List<IRule>();
        ArrayExtensions.unshift<IRule>(object1.rules, ArrayExtensions.toArray<IRule>(object2.rules));
      }
      if (object1.scale == null)
      {
        if (object2.scale != null)
          object1.scale = object2.scale;
      }
      bool? percentage1 = object1.percentage;
      if (!(percentage1.HasValue ? new bool?(percentage1.GetValueOrDefault()) : new bool?()).HasValue)
      {
        percentage1 = object2.percentage;
        if (percentage1.HasValue)
          object1.percentage = object2.percentage;
      }
      bool? scrollbarVisible1 = object1.scrollbarVisible;
      if (!(scrollbarVisible1.HasValue ? new bool?(scrollbarVisible1.GetValueOrDefault()) : new bool?()).HasValue)
      {
        scrollbarVisible1 = object2.scrollbarVisible;
        if (scrollbarVisible1.HasValue)
          object1.scrollbarVisible = object2.scrollbarVisible;
      }
      if (object1.title == null)
      {
        if (object2.title != null)
          object1.title = object2.title;
      }
      bool? useActualMax1 = object1.useActualMax;
      if (!(useActualMax1.HasValue ? new bool?(useActualMax1.GetValueOrDefault()) : new bool?()).HasValue)
      {
        useActualMax1 = object2.useActualMax;
        if (useActualMax1.HasValue)
          object1.useActualMax = object2.useActualMax;
      }
      bool? useActualMin1 = object1.useActualMin;
      if (!(useActualMin1.HasValue ? new bool?(useActualMin1.GetValueOrDefault()) : new bool?()).HasValue)
      {
        useActualMin1 = object2.useActualMin;
        if (useActualMin1.HasValue)
          object1.useActualMin = object2.useActualMin;
      }
      if (object1.format == null)
      {
        if (object2.format != null)
          object1.format = object2.format;
      }
      double? viewSize1 = object1.viewSize;
      if (!(viewSize1.HasValue ? new double?(viewSize1.GetValueOrDefault()) : new double?()).HasValue)
      {
        viewSize1 = object2.viewSize;
        if (viewSize1.HasValue)
          object1.viewSize = object2.viewSize;
      }
      AxisPosition? position1 = object1.position;
      if (!(position1.HasValue ? new AxisPosition?(position1.GetValueOrDefault()) : new AxisPosition?()).HasValue)
      {
        position1 = object2.position;
        if (position1.HasValue)
          object1.position = object2.position;
      }
      // These assignments always run and always overwrite object1's style properties with the
      // helper results. Each result may be object1's own object, object2's object or a newly built
      // one.
      object1.hoverStyle = ParallelAxisMerger.MergeTextStyle(object1.hoverStyle, object2.hoverStyle);
      object1.titleStyle = ParallelAxisMerger.MergePaddedTextStyle(object1.titleStyle, object2.titleStyle);
      object1.lineStyle = ParallelAxisMerger.MergeStyle(object1.lineStyle, object2.lineStyle);
      object1.labelStyle = ParallelAxisMerger.MergePaddedTextStyle(object1.labelStyle, object2.labelStyle);
      object1.style = ParallelAxisMerger.MergeStyle(object1.style, object2.style);
      object1.textStyle = ParallelAxisMerger.MergeTextStyle(object1.textStyle, object2.textStyle);
      object1.majorTickStyle = ParallelAxisMerger.MergeStyle(object1.majorTickStyle, object2.majorTickStyle);
      object1.minorTickStyle = ParallelAxisMerger.MergeStyle(object1.minorTickStyle, object2.minorTickStyle);
    }

    /// <summary>
    /// Unlike the other helpers, this one has no null shortcut and always starts from a new
    /// TextStyleOption2. b is merged in first and a second, so a is applied on top of b's values,
    /// and both are passed to the merger without a null check.
    /// </summary>
    private static TextStyleOption MergeTextStyle(TextStyleOption a, TextStyleOption b)
    {
      TextStyleOption2 textStyleOption1 = new TextStyleOption2(default(JsonElement?), default(bool?));
      TextStyleOptionMerger._mergeToInternalTextStyleOption(textStyleOption1, b);
      TextStyleOptionMerger._mergeToInternalTextStyleOption(textStyleOption1, a);
      return textStyleOption1;
    }

    /// <summary>
    /// When only one side exists, that object itself is returned rather than a copy, so object1 can
    /// end up holding object2's instance. When both exist, a new PaddingOptions is filled from b
    /// and then from a.
    /// </summary>
    private static IPaddedTextStyle MergePaddedTextStyle(IPaddedTextStyle a, IPaddedTextStyle b)
    {
      if (a == null && b == null)
        return null;
      if (a == null)
        return b;
      if (b == null)
        return a;
      PaddingOptions paddedTextStyle = new PaddingOptions(default(JsonElement?), default(bool?));
      TextStyleOptionMerger._mergeToInternalTextStyleOption(paddedTextStyle, b);
      TextStyleOptionMerger._mergeToInternalTextStyleOption(paddedTextStyle, a);
      // Padding is handled separately here, after the text-style merge, through MergePadding,
      // which may write into a's padding object.
      paddedTextStyle.padding = ParallelAxisMerger.MergePadding(a.padding, b.padding);
      return paddedTextStyle;
    }

    /// <summary>
    /// Fills each of a's null sides from b and returns a, so a is modified in place and b wins only
    /// where a is null. For example, if a has only top set and b has left and top set, the result
    /// is a with b's left and its own top.
    /// </summary>
    private static PaddingOption MergePadding(PaddingOption a, PaddingOption b)
    {
      if (a == null && b == null)
        return null;
      if (a == null)
        return b;
      if (b == null)
        return a;
      if (a.left == null && b.left != null)
        a.left = b.left;
      if (a.right == null && b.right != null)
        a.right = b.right;
      if (a.top == null && b.top != null)
        a.top = b.top;
      if (a.bottom == null && b.bottom != null)
        a.bottom = b.bottom;
      return a;
    }

    /// <summary>
    /// Follows the same gap-filling rule as MergePadding for stroke and fill settings: a is mutated
    /// and returned, and b fills only what a lacks. For example, if a has strokeWidth 1 and no
    /// stroke, and b has strokeWidth 3 and a stroke, a gets b's stroke but keeps width 1.
    /// </summary>
    private static StyleOption MergeStyle(StyleOption a, StyleOption b)
    {
      if (a == null && b == null)
        return null;
      if (a == null)
        return b;
      if (b == null)
        return a;
      if (a.stroke == null && b.stroke != null)
        a.stroke = b.stroke;
      if (!a.strokeWidth.HasValue && b.strokeWidth.HasValue)
        a.strokeWidth = b.strokeWidth;
      if (a.strokeDasharray == null && b.strokeDasharray != null)
        a.strokeDasharray = b.strokeDasharray;
      if (a.Fill == null && b.Fill != null)
        a.Fill = b.Fill;
      if (!a.fillOpacity.HasValue && b.fillOpacity.HasValue)
        a.fillOpacity = b.fillOpacity;
      if (!a.strokeOpacity.HasValue && b.strokeOpacity.HasValue)
        a.strokeOpacity = b.strokeOpacity;
      return a;
    }
  }
}
