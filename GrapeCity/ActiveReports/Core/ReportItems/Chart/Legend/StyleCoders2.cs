/*
 * Defines the JSON coder for a chart legend's Style. Most style expressions are paired with an
 * "Inherit" default. Background image and border sub-objects are paired with predicates built from
 * the private helpers, which test whether the value is inherited or empty, or, for the outer
 * Border, whether it matches 1pt, None and Black. The static fields must stay in this order,
 * because static initializers run top to bottom and Instance reads the border coders declared
 * above it.
 */
using System.Linq.Expressions;
using GrapeCity.ActiveReports.Core.Rdl.Persistence.Json;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal static class StyleCoders2
	{
		/// <summary>
		/// Returns true only when all four parts are inherited; a single explicit part, such as a
		/// Source other than ImageSource.Inherit, makes it false.
		/// </summary>
		private static bool IsInheritedBackgroundImage(BackgroundImage image)
		{
			return image.MIMEType.IsInheritedValue()
				&& image.Value.IsInheritedValue()
				&& image.Source == ImageSource.Inherit
				&& image.BackgroundRepeat.IsInheritedValue();
		}

		/// <summary>
		/// Matches Width "1pt" and Style "None" with a Color that is inherited, null, empty or
		/// "Black". For example, Width "1pt", Style "None", Color "" passes, while Width "2pt"
		/// fails.
		/// </summary>
		private static bool IsDefaultBorder(Border border)
		{
			return border.Width == (ExpressionInfo)"1pt"
				&& (border.Color.IsInheritedValue() || border.Color.IsNullOrEmpty() || border.Color == (ExpressionInfo)"Black")
				&& border.Style == (ExpressionInfo)"None";
		}

		/// <summary>
		/// Each of Width, Color and Style must be inherited or null/empty; one set part makes the
		/// result false.
		/// </summary>
		private static bool IsInheritedOrEmptyBorder(Border border)
		{
			return (border.Width.IsInheritedValue() || border.Width.IsNullOrEmpty())
				&& (border.Color.IsInheritedValue() || border.Color.IsNullOrEmpty())
				&& (border.Style.IsInheritedValue() || border.Style.IsNullOrEmpty());
		}

		/// <summary>
		/// Shared by nearly every Style expression below, pairing each with "Inherit".
		/// </summary>
		private static readonly JsonCoder<ExpressionInfo> _inheritedStyleCoder =
			JsonCoders.Default<ExpressionInfo>(JsonReportCoders.Expression, ExpressionInfo.FromString("Inherit"));

		private static readonly JsonCoder<ExpressionInfo> _borderStyleDefaultCoder =
			JsonCoders.Default<ExpressionInfo>(JsonReportCoders.Expression, ExpressionInfo.FromString("None"));

		private static readonly JsonCoder<ExpressionInfo> _borderWidthDefaultCoder =
			JsonCoders.Default<ExpressionInfo>(JsonReportCoders.Expression, "1pt");

		/// <summary>
		/// Its defaults None, 1pt and Black are the values IsDefaultBorder accepts, so this coder
		/// serves only the outer Border.
		/// </summary>
		private static readonly JsonCoder<Border> BorderDefaultCoder =
			new JsonObjectCoderBuilder<Border>()
			.Prop(x => x.Style, _borderStyleDefaultCoder, x => x.IsEmptyString || x.IsInheritedValue())
			.Prop(x => x.Width, _borderWidthDefaultCoder, x => x.IsEmptyString || x.IsInheritedValue())
			.Prop(x => x.Color, JsonCoders.Default<ExpressionInfo>(JsonReportCoders.Expression, "Black"), x => x.IsEmptyString || x.IsInheritedValue())
			.End();

		/// <summary>
		/// Side borders are paired with ExpressionDefEmpty instead of the 1pt, None and Black
		/// defaults.
		/// </summary>
		private static readonly JsonCoder<Border> BorderCoder =
			new JsonObjectCoderBuilder<Border>()
			.Prop(x => x.Color, JsonReportCoders.ExpressionDefEmpty, x => x.IsEmptyString || x.IsInheritedValue())
			.Prop(x => x.Style, JsonReportCoders.ExpressionDefEmpty, x => x.IsEmptyString || x.IsInheritedValue())
			.Prop(x => x.Width, JsonReportCoders.ExpressionDefEmpty, x => x.IsEmptyString || x.IsInheritedValue())
			.End();

		/// <summary>
		/// Source is paired with ImageSource.Inherit, the value IsInheritedBackgroundImage checks.
		/// Border accepts either predicate, while the four side borders use only the
		/// inherited-or-empty test.
		/// </summary>
		public static readonly JsonCoder<Style> Instance =
			new JsonObjectCoderBuilder<Style>()
			.Prop(x => x.BackgroundColor, _inheritedStyleCoder)
			.Prop(x => x.BackgroundGradientEndColor, _inheritedStyleCoder)
			.Prop(x => x.BackgroundGradientType, _inheritedStyleCoder)
			.Prop(x => x.BackgroundHatchType, _inheritedStyleCoder)
			.Sub(x => x.BackgroundImage,
				b => b.Prop(x => x.BackgroundRepeat, _inheritedStyleCoder)
					.Prop(x => x.MIMEType, _inheritedStyleCoder)
					.Prop(x => x.Source, JsonCoders.Default(JsonCoders.Enum<ImageSource>(), ImageSource.Inherit))
					.Prop(x => x.Value, _inheritedStyleCoder), 
				IsInheritedBackgroundImage)
			.Prop(x => x.Border, JsonCoders.Optional(BorderDefaultCoder), x => IsInheritedOrEmptyBorder(x) || IsDefaultBorder(x))
			.Prop(x => x.BottomBorder, JsonCoders.Optional(BorderCoder), IsInheritedOrEmptyBorder)
			.Prop(x => x.LeftBorder, JsonCoders.Optional(BorderCoder), IsInheritedOrEmptyBorder)
			.Prop(x => x.RightBorder, JsonCoders.Optional(BorderCoder), IsInheritedOrEmptyBorder)
			.Prop(x => x.TopBorder, JsonCoders.Optional(BorderCoder), IsInheritedOrEmptyBorder)
			.Prop(x => x.PaddingBottom, _inheritedStyleCoder)
			.Prop(x => x.PaddingLeft, _inheritedStyleCoder)
			.Prop(x => x.PaddingRight, _inheritedStyleCoder)
			.Prop(x => x.PaddingTop, _inheritedStyleCoder)
			.Prop(x => x.WritingMode, _inheritedStyleCoder)
			.Prop(x => x.TextAlign, _inheritedStyleCoder)
			.Prop(x => x.TextDecoration, _inheritedStyleCoder)
			.Prop(x => x.VerticalAlign, _inheritedStyleCoder)
			.Prop(x => x.FontFamily, _inheritedStyleCoder)
			.Prop(x => x.FontSize, _inheritedStyleCoder)
			.Prop(x => x.FontStyle, _inheritedStyleCoder)
			.Prop(x => x.FontWeight, _inheritedStyleCoder)
			.Prop(x => x.Format, _inheritedStyleCoder)
			.Prop(x => x.Color, _inheritedStyleCoder)
			.End();
	}
}
