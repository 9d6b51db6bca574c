/*
 * Builds the legend swatch style for an annotation from the annotation's own style. That style is
 * stored once at construction and read on every call.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
 
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// アノテーションの凡例のシンボルスタイル情報を作成するためのビルダー
	/// </summary>
	///
	internal class AnnotationLegendSymbolStyleBuilder2 : ILegendSymbolStyleBuilder
	{
		/// <summary>
		/// 引数はスタイル
		/// </summary>
		///
		private readonly IStyle2 annotationStyle;

		/// <summary>
		/// 初期化を行います。
		/// </summary>
		///
		/// <param name="a">アノテーションのスタイル</param>
		///
		public AnnotationLegendSymbolStyleBuilder2(IStyle2 a)
		{
			annotationStyle = a;
		}

		/// <summary>
		/// 凡例のシンボルスタイル情報を作成する。
		///
		/// 凡例のシンボル色はアノテーション設定色から作成
		///
		/// </summary>
		///
		/// <param name="a">チャートの情報</param>
		/// <param name="b">凡例シンボルサイズ情報</param>
		/// <param name="c">true の場合、簡易表現で作成する</param>
		///
		/// <returns>
		/// 凡例のシンボルスタイル
		/// </returns>
		///
		public IStyle2 _buildLegendSymbolStyle(ILegendSymbolView a, IRenderContext b, bool c)
		{
			// Each call starts from a new, empty style, so only the properties set on the
			// annotation style carry over to the result.
			IStyle2 d = StyleBuilder._buildStyle(default(double?), null, default(double?), null, default(double?), null, default(bool?));

			// Stroke, fill and dash pattern are taken over only when set. Any that are null keep
			// the empty style's values.
			if (annotationStyle.stroke != null)
				d.stroke = annotationStyle.stroke;
			if (annotationStyle.fill != null)
				d.fill = annotationStyle.fill;
			if (annotationStyle.strokeDasharray != null)
				d.strokeDasharray = annotationStyle.strokeDasharray;
			// Stroke width falls back to 1. For example, a width of null gives 1, while a width of
			// 2.5 keeps 2.5.
			if (annotationStyle.strokeWidth != null)
				d.strokeWidth = (double)annotationStyle.strokeWidth;
			else
				d.strokeWidth = (double)1;

			return d;
		}
	}
}
