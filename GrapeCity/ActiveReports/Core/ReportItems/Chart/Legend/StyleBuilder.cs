/*
 * Creates, merges, copies, clears and compares chart IStyle2 objects under one convention: a null
 * property means "unset", so the builders and the _apply methods skip nulls instead of writing
 * them. The builders return a new StyleData that holds only the values supplied. The _apply
 * methods lay the non-null properties of one style over another, so when several are applied in
 * turn the last non-null value wins. _copyAllStyle instead overwrites every property, nulls
 * included. Properties fall into fill (two), stroke (five) and text (ten) groups, and each method
 * touches a fixed subset of them.
 */
using GrapeCity.DataVisualization.Chart;
using System;
using System.Text.RegularExpressions;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
/// <summary>
/// Stateless: every member is static, and methods that take a target style change it in place.
/// </summary>
internal class StyleBuilder
{
    /// <summary>
    /// Builds a StyleData with any of the fill and stroke properties. A null argument leaves that
    /// property untouched on the new object. The fill and stroke strings are wrapped in ChartColor,
    /// and the other values are stored as given. No text property is set here.
    /// </summary>
    public static IStyle2 _buildStyle(double? fillOpacity = null, string? fill = null, double? strokeOpacity = null, string? stroke = null, double? strokeWidth = null, string? strokeDasharray = null, bool? scalingStroke = null)
    {
        StyleData style = new StyleData();
        if (fillOpacity is not null)
        {
            style.fillOpacity = fillOpacity;
        }
        if (fill is not null)
        {
            style.fill = new ChartColor(fill);
        }
        if (strokeOpacity is not null)
        {
            style.strokeOpacity = strokeOpacity;
        }
        if (stroke is not null)
        {
            style.stroke = new ChartColor(stroke);
        }
        if (strokeWidth is not null)
        {
            style.strokeWidth = strokeWidth;
        }
        if (strokeDasharray is not null)
        {
            style.strokeDasharray = strokeDasharray;
        }
        if (scalingStroke is not null)
        {
            style.scalingStroke = scalingStroke;
        }
        return style;
    }
    /// <summary>
    /// Stroke-only counterpart of _buildStyle: only the five stroke properties can be set, so the
    /// result never gets a fill from this call.
    /// </summary>
    public static IStyle2 _buildStrokeStyle(double? strokeOpacity = null, string? stroke = null, double? strokeWidth = null, string? strokeDasharray = null, bool? scalingStroke = null)
    {
        StyleData style = new StyleData();
        if (strokeOpacity is not null)
        {
            style.strokeOpacity = strokeOpacity;
        }
        if (stroke is not null)
        {
            style.stroke = new ChartColor(stroke);
        }
        if (strokeWidth is not null)
        {
            style.strokeWidth = strokeWidth;
        }
        if (strokeDasharray is not null)
        {
            style.strokeDasharray = strokeDasharray;
        }
        if (scalingStroke is not null)
        {
            style.scalingStroke = scalingStroke;
        }
        return style;
    }
    /// <summary>
    /// Fill-only counterpart: sets fillOpacity, and a ChartColor made from fill, when each is
    /// given.
    /// </summary>
    public static IStyle2 _buildFillStyle(double? fillOpacity = null, string? fill = null)
    {
        StyleData style = new StyleData();
        if (fillOpacity is not null)
        {
            style.fillOpacity = fillOpacity;
        }
        if (fill is not null)
        {
            style.fill = new ChartColor(fill);
        }
        return style;
    }
    /// <summary>
    /// Sets only text properties. Unlike fill and stroke, textFill is stored as the raw value
    /// rather than wrapped in ChartColor. fontWeight cannot be set through this builder.
    /// </summary>
    public static IStyle2 _buildTextStyle(string? fontFamily = null, FontStyle? fontStyle = null, string? fontSize = null, string? textFill = null)
    {
        StyleData style = new StyleData();
        if (fontFamily is not null)
        {
            style.fontFamily = fontFamily;
        }
        if (fontStyle is not null)
        {
            style.fontStyle = fontStyle;
        }
        if (fontSize is not null)
        {
            style.fontSize = fontSize;
        }
        if (textFill is not null)
        {
            style.textFill = textFill;
        }
        return style;
    }
    /// <summary>
    /// Resets all seventeen properties to null, the union of _clearStyle and _clearTextStyle; a
    /// null style is ignored.
    /// </summary>
    public static void _clearAllStyle(IStyle2? style)
    {
        if (style == null)
            return;
        style.fillOpacity = null;
        style.fill = null;
        style.strokeOpacity = null;
        style.stroke = null;
        style.strokeWidth = null;
        style.strokeDasharray = null;
        style.scalingStroke = null;
        style.fontFamily = null;
        style.fontSize = null;
        style.fontWeight = null;
        style.fontStyle = null;
        style.textOpacity = null;
        style.textFill = null;
        style.textOverline = null;
        style.textLineThrough = null;
        style.textUnderline = null;
        style.textWritingMode = null;
    }
    /// <summary>
    /// Nulls only the seven fill and stroke properties and keeps text settings.
    /// </summary>
    public static void _clearStyle(IStyle2? style)
    {
        if (style == null)
            return;
        style.fillOpacity = null;
        style.fill = null;
        style.strokeOpacity = null;
        style.stroke = null;
        style.strokeWidth = null;
        style.strokeDasharray = null;
        style.scalingStroke = null;
    }
    /// <summary>
    /// Nulls only the ten text properties and keeps fill and stroke.
    /// </summary>
    public static void _clearTextStyle(IStyle2? style)
    {
        if (style == null)
            return;
        style.fontFamily = null;
        style.fontSize = null;
        style.fontWeight = null;
        style.fontStyle = null;
        style.textOpacity = null;
        style.textFill = null;
        style.textOverline = null;
        style.textLineThrough = null;
        style.textUnderline = null;
        style.textWritingMode = null;
    }
    /// <summary>
    /// Overlays the fill and stroke settings of other onto targetStyle, writing a property only
    /// when other has a non-null value, so unset values never erase the target. For example, if the
    /// target stroke is red and other has stroke null and strokeWidth 2, the stroke stays red and
    /// the width becomes 2. Text properties are not touched.
    /// </summary>
    public static void _applyStyle(IStyle2 targetStyle, IStyle2? other)
    {
        if (other is null)
            return;
        if (other.fillOpacity is not null)
        {
            targetStyle.fillOpacity = other.fillOpacity;
        }
        if (other.fill is not null)
        {
            targetStyle.fill = other.fill;
        }
        if (other.strokeOpacity is not null)
        {
            targetStyle.strokeOpacity = other.strokeOpacity;
        }
        if (other.stroke is not null)
        {
            targetStyle.stroke = other.stroke;
        }
        if (other.strokeWidth is not null)
        {
            targetStyle.strokeWidth = other.strokeWidth;
        }
        if (other.strokeDasharray is not null)
        {
            targetStyle.strokeDasharray = other.strokeDasharray;
        }
        if (other.scalingStroke is not null)
        {
            targetStyle.scalingStroke = other.scalingStroke;
        }
    }
    /// <summary>
    /// Same overlay rule as _applyStyle, but it covers all seventeen properties.
    /// </summary>
    public static void _applyAllStyle(IStyle2 targetStyle, IStyle2? other)
    {
        if (other is null)
            return;
        if (other.fillOpacity is not null)
        {
            targetStyle.fillOpacity = other.fillOpacity;
        }
        if (other.fill is not null)
        {
            targetStyle.fill = other.fill;
        }
        if (other.strokeOpacity is not null)
        {
            targetStyle.strokeOpacity = other.strokeOpacity;
        }
        if (other.stroke is not null)
        {
            targetStyle.stroke = other.stroke;
        }
        if (other.strokeWidth is not null)
        {
            targetStyle.strokeWidth = other.strokeWidth;
        }
        if (other.strokeDasharray is not null)
        {
            targetStyle.strokeDasharray = other.strokeDasharray;
        }
        if (other.scalingStroke is not null)
        {
            targetStyle.scalingStroke = other.scalingStroke;
        }
        if (other.fontFamily is not null)
        {
            targetStyle.fontFamily = other.fontFamily;
        }
        if (other.fontSize is not null)
        {
            targetStyle.fontSize = other.fontSize;
        }
        if (other.fontWeight is not null)
        {
            targetStyle.fontWeight = other.fontWeight;
        }
        if (other.fontStyle is not null)
        {
            // fontStyle is not assigned directly; it is passed through EnumHelper._toNonNullEnum
            // with FontStyle.Normal as the fallback argument.
            targetStyle.fontStyle = EnumHelper._toNonNullEnum<FontStyle>(other.fontStyle, FontStyle.Normal);
        }
        if (other.textOpacity is not null)
        {
            targetStyle.textOpacity = other.textOpacity;
        }
        if (other.textFill is not null)
        {
            targetStyle.textFill = other.textFill;
        }
        if (other.textOverline is not null)
        {
            targetStyle.textOverline = other.textOverline;
        }
        if (other.textLineThrough is not null)
        {
            targetStyle.textLineThrough = other.textLineThrough;
        }
        if (other.textUnderline is not null)
        {
            targetStyle.textUnderline = other.textUnderline;
        }
        if (other.textWritingMode is not null)
        {
            targetStyle.textWritingMode = other.textWritingMode;
        }
    }
    /// <summary>
    /// Overlays only the five stroke properties that are non-null in other.
    /// </summary>
    public static void _applyStrokeStyle(IStyle2 targetStyle, IStyle2? other)
    {
        if (other is null)
            return;
        if (other.strokeOpacity is not null)
        {
            targetStyle.strokeOpacity = other.strokeOpacity;
        }
        if (other.stroke is not null)
        {
            targetStyle.stroke = other.stroke;
        }
        if (other.strokeWidth is not null)
        {
            targetStyle.strokeWidth = other.strokeWidth;
        }
        if (other.strokeDasharray is not null)
        {
            targetStyle.strokeDasharray = other.strokeDasharray;
        }
        if (other.scalingStroke is not null)
        {
            targetStyle.scalingStroke = other.scalingStroke;
        }
    }
    /// <summary>
    /// Overlays only fillOpacity and fill, each only when non-null in other.
    /// </summary>
    public static void _applyFillStyle(IStyle2 targetStyle, IStyle2? other)
    {
        if (other is null)
            return;
        if (other.fillOpacity is not null)
        {
            targetStyle.fillOpacity = other.fillOpacity;
        }
        if (other.fill is not null)
        {
            targetStyle.fill = other.fill;
        }
    }
    /// <summary>
    /// Sets a single stroke color; a null color leaves the existing stroke in place rather than
    /// clearing it.
    /// </summary>
    public static void _applyStroke(IStyle2 targetStyle, IColor? stroke)
    {
        if (stroke is not null)
        {
            targetStyle.stroke = stroke;
        }
    }
    /// <summary>
    /// Fill counterpart of _applyStroke, with the same null handling.
    /// </summary>
    public static void _applyFill(IStyle2 targetStyle, IColor? fill)
    {
        if (fill is not null)
        {
            targetStyle.fill = fill;
        }
    }


    /// <summary>
    /// Unlike the _apply methods, writes every property from source, nulls included, so targetStyle
    /// ends up matching source on all seventeen properties. A null source leaves targetStyle
    /// unchanged rather than clearing it.
    /// </summary>
    public static void _copyAllStyle(IStyle2 targetStyle, IStyle2? source)
    {
        if (source is null)
            return;
        targetStyle.fillOpacity = source.fillOpacity;
        targetStyle.fill = source.fill;
        targetStyle.strokeOpacity = source.strokeOpacity;
        targetStyle.stroke = source.stroke;
        targetStyle.strokeWidth = source.strokeWidth;
        targetStyle.strokeDasharray = source.strokeDasharray;
        targetStyle.scalingStroke = source.scalingStroke;
        targetStyle.fontFamily = source.fontFamily;
        targetStyle.fontSize = source.fontSize;
        targetStyle.fontWeight = source.fontWeight;
        targetStyle.fontStyle = source.fontStyle;
        targetStyle.textOpacity = source.textOpacity;
        targetStyle.textFill = source.textFill;
        targetStyle.textOverline = source.textOverline;
        targetStyle.textLineThrough = source.textLineThrough;
        targetStyle.textUnderline = source.textUnderline;
        targetStyle.textWritingMode = source.textWritingMode;
    }

    /// <summary>
    /// Returns the unit part of a size string: everything from the first character that is not a
    /// sign, digit or dot. For "12.5px" the match is at index 4, giving "px". For "-3em" the result
    /// is "em". For "10" nothing matches, so the result is empty.
    /// </summary>
    private static string getSuffix(string value)
    {
        var match = Regex.Match(value, @"[^+\-\d\.]");
        if (match.Success)
        {
            return value.Substring(match.Index);
        }
        return "";
    }

    /// <summary>
    /// Multiplies the numeric part of a size string by scale and re-attaches the suffix found by
    /// getSuffix. If parseFloat yields 12 for "12px" and scale is 1.5, the result is the text of 18
    /// followed by "px". When the parse gives NaN, the input string is returned unchanged.
    /// </summary>
    public static string _scaleVisualValue(string value, double scale)
    {
        var floatValue = NumberUtil.parseFloat(value);
        var suffix = getSuffix(value);

        if (!NumberUtil.isNaN(floatValue))
            return NumberExtensions.toString(floatValue * scale) + suffix;
        return value;
    }

    /// <summary>
    /// Treats a null style, or one whose seven fill and stroke properties are all null, as empty.
    /// Text properties are not checked, so a style carrying only font settings still counts as
    /// empty.
    /// </summary>
    public static bool _isEmptyStyle(IStyle2? style)
    {
        if (style == null)
            return true;
        return style.fillOpacity == null &&
               style.fill == null &&
               style.strokeOpacity == null &&
               style.stroke == null &&
               style.strokeWidth == null &&
               style.strokeDasharray == null &&
               style.scalingStroke == null;
    }
}
