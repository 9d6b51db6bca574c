/*
 * Builds XML serializers for the Style model and its nested border, per-side border and
 * background-image parts, and decides when those parts count as empty or default. Create assembles
 * one serializer per namespace from the smaller Create* builders and passes its namespace down, so
 * nested elements share the namespace of their Style element. The two static serializer fields are
 * built once, when the type is initialised. The private IsEmptyString and IsDefault helpers supply
 * the emptiness tests used by the Border and BackgroundImage registrations and by the public
 * IsDefault check.
 */
using System;
using System.Linq.Expressions;
using GrapeCity.ActiveReports.Core.Rdl.Extensibility;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Xml;
using GrapeCity.ActiveReports.Core.Rdl.Seralization.Common;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal static class StyleSerializers2
  {
    /// <summary>
    /// Built once at type initialisation; it serializes the same Style shape as ArNsInstance, and
    /// the two differ only in the namespace passed to Create.
    /// </summary>
    public static readonly IXmlItemSerializer? DvNameSpace = Create("Style", "http://cdn.reports.example/ActiveReports/reporting/ReportItems/Chart");

    /// <summary>
    /// Same element name "Style" as DvNameSpace, so a reader can tell the two serializers apart
    /// only by namespace.
    /// </summary>
    public static readonly IXmlItemSerializer? ArNsInstance = Create("Style", "http://cdn.reports.example/ActiveReports/reporting/2023/08/reportdefinition");

    /// <summary>
    /// Each call returns a new Style, so callers never share one instance. Its border (Black, None,
    /// 1pt) satisfies the Border IsDefault test below, so IsDefault(Default()) is true as long as
    /// the other properties stay unset.
    /// </summary>
    public static Func<Style> Default = () => new Style { Border = new Border { Color = "Black", Style = "None", Width = "1pt" } };

    /// <summary>
    /// The fourth argument on the BackgroundImage and Border registrations is a predicate on the
    /// property value built from the helpers below. For BorderColor, BorderWidth and BorderStyle
    /// the predicate returns true for every value.
    /// </summary>
    public static IXmlItemSerializer Create(string name, string nameSpace) => SerializerBuilder
      .Type<Style>(name, nameSpace)
      .Prop("Language", x => x.Language, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
      .Prop("BackgroundColor", x => x.BackgroundColor, ExpressionCoder.Expression.Default.Inherit)
      .Prop("BackgroundGradientType", x => x.BackgroundGradientType, ExpressionCoder.Expression.Default.Inherit)
      .Prop("BackgroundGradientEndColor", x => x.BackgroundGradientEndColor, ExpressionCoder.Expression.Default.Inherit)
      .Prop("BackgroundImage", x => x.BackgroundImage, CreateBackgroundImage(nameSpace), _ => _.BackgroundRepeat.IsEmptyString() && _.MIMEType.IsEmptyString() && _.Value.IsEmptyString() && _.Source == ImageSource.Embedded)
      .Prop("Border", x => x.Border, CreateBorder(nameSpace), _ => _.IsEmptyString() || _.IsDefault())
      .Prop("TopBorder", x => x.TopBorder, CreateBorder(nameSpace, "TopBorder"), _ => _.IsEmptyString())
      .Prop("BottomBorder", x => x.BottomBorder, CreateBorder(nameSpace, "BottomBorder"), _ => _.IsEmptyString())
      .Prop("RightBorder", x => x.RightBorder, CreateBorder(nameSpace, "RightBorder"), _ => _.IsEmptyString())
      .Prop("LeftBorder", x => x.LeftBorder, CreateBorder(nameSpace, "LeftBorder"), _ => _.IsEmptyString())
      .Prop("BorderColor", x => x.BorderColor, CreateBorderColor(nameSpace), _ => true)
      .Prop("BorderWidth", x => x.BorderWidth, CreateBorderWidth(nameSpace), _ => true)
      .Prop("BorderStyle", x => x.BorderStyle, CreateBorderStyle(nameSpace), _ => true)
      .Prop("PaddingBottom", x => x.PaddingBottom, ExpressionCoder.Expression.Default.Inherit)
      .Prop("PaddingLeft", x => x.PaddingLeft, ExpressionCoder.Expression.Default.Inherit)
      .Prop("PaddingRight", x => x.PaddingRight, ExpressionCoder.Expression.Default.Inherit)
      .Prop("PaddingTop", x => x.PaddingTop, ExpressionCoder.Expression.Default.Inherit)
      .Prop("TextDecoration", x => x.TextDecoration, ExpressionCoder.Expression.Default.Inherit)
      .Prop("TextAlign", x => x.TextAlign, ExpressionCoder.Expression.Default.Inherit)
      .Prop("VerticalAlign", x => x.VerticalAlign, ExpressionCoder.Expression.Default.Inherit)
      .Prop("FontFamily", x => x.FontFamily, ExpressionCoder.Expression.Default.Inherit)
      .Prop("FontSize", x => x.FontSize, ExpressionCoder.Expression.Default.Inherit)
      .Prop("FontStyle", x => x.FontStyle, ExpressionCoder.Expression.Default.Inherit)
      .Prop("FontWeight", x => x.FontWeight, ExpressionCoder.Expression.Default.Inherit)
      .Prop("Format", x => x.Format, ExpressionCoder.Expression.Default.Inherit)
      .Prop("Color", x => x.Color, ExpressionCoder.Expression.Default.Inherit)
      .Prop("WritingMode", x => x.WritingMode, ExpressionCoder.Expression.Default.Inherit)
      .BuildXmlSerializer();

    /// <summary>
    /// Resolves p.Border and p.BackgroundImage to the Border and BackgroundImage overloads and the
    /// remaining properties to the ExpressionInfo overload. BorderColor, BorderWidth, BorderStyle
    /// and WritingMode are not part of the test. A Border of Width "1pt", Style "None", Color
    /// "Black" still passes, as does a fully unset one.
    /// </summary>
    public static bool IsDefault(Style p) =>
      p.Language.IsEmptyString() && p.BackgroundColor.IsEmptyString() && p.BackgroundGradientType.IsEmptyString() &&
      p.BackgroundGradientEndColor.IsEmptyString() && p.BackgroundImage.IsEmptyString() && (p.Border.IsDefault() || p.Border.IsEmptyString()) &&
      p.TopBorder.IsEmptyString() && p.BottomBorder.IsEmptyString() && p.RightBorder.IsEmptyString() && p.LeftBorder.IsEmptyString() &&
      p.PaddingBottom.IsEmptyString() && p.PaddingLeft.IsEmptyString() && p.PaddingRight.IsEmptyString() && p.PaddingTop.IsEmptyString() &&
      p.TextDecoration.IsEmptyString() && p.TextAlign.IsEmptyString() && p.VerticalAlign.IsEmptyString() && p.FontFamily.IsEmptyString() &&
      p.FontSize.IsEmptyString() && p.FontStyle.IsEmptyString() && p.FontWeight.IsEmptyString() && p.Format.IsEmptyString() &&
      p.Color.IsEmptyString();

    /// <summary>
    /// Treats both a null or empty expression and an inherited value as empty. This lets every
    /// other emptiness test in this class accept either case.
    /// </summary>
    private static bool IsEmptyString(this ExpressionInfo expression) => expression.IsNullOrEmpty() || expression.IsInheritedValue();

    /// <summary>
    /// Source is coded as an enum with Embedded as its default. This matches the emptiness tests,
    /// which count Source == Embedded as empty.
    /// </summary>
    static IXmlItemSerializer CreateBackgroundImage(string nameSpace) => SerializerBuilder
      .Type<BackgroundImage>("BackgroundImage", nameSpace)
      .Prop("BackgroundRepeat", x => x.BackgroundRepeat, ExpressionCoder.Expression.Default.Inherit)
      .Prop("MIMEType", x => x.MIMEType, ExpressionCoder.Expression.Default.Inherit)
      .Prop("Source", x => x.Source, Coders.Default(Coders.Enum<ImageSource>(), ImageSource.Embedded))
      .Prop("Value", x => x.Value, ExpressionCoder.Expression.Default.Inherit)
      .BuildXmlSerializer();

    /// <summary>
    /// Used for the combined "Border" element. Each side of it has a default (Style "None", Width
    /// "1pt", Color "Black") that is handed to Coders.Default.
    /// </summary>
    private static IXmlItemSerializer CreateBorder(String nameSpace)
    {
      // Here _.IsEmptyString is a property of ExpressionInfo, not the extension method in this
      // class. A value is skipped on write when its expression text is exactly "Inherit" or that
      // property is true.
      return SerializerBuilder.Type<Border>("Border", nameSpace).Prop(
                                "Style", x => x.Style, Coders.Default((Coders.Coder<ExpressionInfo>)ExpressionCoder.Expression, "None").SkipOnWriteIf(
                                  _ => _.Expression == "Inherit" || _.IsEmptyString))
                        .Prop(
                          "Width",
                          x => x.Width,
                          Coders.Default((Coders.Coder<ExpressionInfo>)ExpressionCoder.Expression, "1pt").SkipOnWriteIf(
                            _ => _.Expression == "Inherit" || _.IsEmptyString))
                        .Prop(
                          "Color",
                          x => x.Color,
                          Coders.Default((Coders.Coder<ExpressionInfo>)ExpressionCoder.Expression, "Black").SkipOnWriteIf(
                            _ => _.Expression == "Inherit" || _.IsEmptyString))
                        .BuildXmlSerializer();
    }

    /// <summary>
    /// Used for TopBorder, BottomBorder, RightBorder and LeftBorder, with the element named by the
    /// name argument. Unlike the single-argument overload, it gives no per-property defaults.
    /// </summary>
    private static IXmlItemSerializer CreateBorder(String nameSpace, String name)
    {
      // Applies the same skip-on-write rule as the combined border: the literal text "Inherit" or
      // an empty expression.
      return SerializerBuilder.Type<Border>(name, nameSpace).Prop("Style", x => x.Style, ((Coders.Coder<ExpressionInfo>)ExpressionCoder.Expression).SkipOnWriteIf(_ => _.Expression == "Inherit" || _.IsEmptyString))
                        .Prop("Width", x => x.Width, ((Coders.Coder<ExpressionInfo>)ExpressionCoder.Expression).SkipOnWriteIf(_ => _.Expression == "Inherit" || _.IsEmptyString))
                        .Prop("Color", x => x.Color, ((Coders.Coder<ExpressionInfo>)ExpressionCoder.Expression).SkipOnWriteIf(_ => _.Expression == "Inherit" || _.IsEmptyString))
                        .BuildXmlSerializer();
    }

    /// <summary>
    /// Its Default, Bottom, Top, Left and Right entries all use the same expression coder chain, so
    /// they are handled identically.
    /// </summary>
    private static IXmlItemSerializer CreateBorderStyle(String nameSpace)
    {
      return SerializerBuilder
        .Type<BorderStyle>("BorderStyle", nameSpace)
                        .Prop("Default", x => x.Default, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Bottom", x => x.Bottom, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Top", x => x.Top, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Left", x => x.Left, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Right", x => x.Right, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .BuildXmlSerializer();
    }

    /// <summary>
    /// Same shape as CreateBorderStyle and CreateBorderWidth, differing only in the target type and
    /// element name.
    /// </summary>
    private static IXmlItemSerializer CreateBorderColor(String nameSpace)
    {
      return SerializerBuilder
        .Type<BorderColor>("BorderColor", nameSpace)
                        .Prop("Default", x => x.Default, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Bottom", x => x.Bottom, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Top", x => x.Top, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Left", x => x.Left, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Right", x => x.Right, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .BuildXmlSerializer();
    }

    /// <summary>
    /// Same five-entry layout as the other per-side builders, for the BorderWidth type.
    /// </summary>
    private static IXmlItemSerializer CreateBorderWidth(String nameSpace)
    {
      return SerializerBuilder
        .Type<BorderWidth>("BorderWidth", nameSpace)
                        .Prop("Default", x => x.Default, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Bottom", x => x.Bottom, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Top", x => x.Top, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Left", x => x.Left, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .Prop("Right", x => x.Right, ExpressionCoder.Expression.Default.EmptyString.SkipOnWrite.Inherit)
                        .BuildXmlSerializer();
    }

    /// <summary>
    /// The same four conditions appear inline as the BackgroundImage predicate in Create. Changing
    /// one without the other makes them disagree.
    /// </summary>
    private static bool IsEmptyString(this BackgroundImage backgroundImage) =>
      backgroundImage.MIMEType.IsEmptyString()
      && backgroundImage.Value.IsEmptyString()
      && backgroundImage.Source == ImageSource.Embedded
      && backgroundImage.BackgroundRepeat.IsEmptyString();

    /// <summary>
    /// Only the exact values "1pt" and "None" qualify, so an inherited or empty Width or Style
    /// makes this false. A Color of "Black", inherited, or null or empty all pass. Example: Width
    /// "1pt", Style "None", Color unset gives true; Width "2pt" gives false.
    /// </summary>
    private static bool IsDefault(this Border border) => border.Width == "1pt" && (border.Color.IsInheritedValue() || border.Color == "Black" || border.Color.IsNullOrEmpty()) && border.Style == "None";

    /// <summary>
    /// Each of Width, Color and Style must be inherited or null or empty. For example, Width "1pt"
    /// with the rest unset gives false, and it also fails IsDefault because Style is not "None".
    /// </summary>
    private static bool IsEmptyString(this Border border) => (border.Width.IsInheritedValue() || border.Width.IsNullOrEmpty())
      && (border.Color.IsInheritedValue() || border.Color.IsNullOrEmpty())
      && (border.Style.IsInheritedValue() || border.Style.IsNullOrEmpty());
  }
}
