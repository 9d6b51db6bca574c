/*
 * Turns an annotation overlay into legend entries. The public method accepts any overlay view and
 * hands annotation overlays to a private helper. That helper builds one symbol item from the
 * overlay's label, its style and a default string formatter.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System.Collections.Generic;
 
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// 凡例の系列作成ビルダー
	/// </summary>
	///
	internal class AnnotationLegendItemsBuilder3 : ILegendItemModelBuilder
	{
		/// <summary>
		/// 凡例の系列を構築
		/// </summary>
		///
		/// <param name="a">凡例の系列作成用情報</param>
		/// <param name="b">凡例情報</param>
		/// <param name="c">説明依頼者</param>
		///
		/// <returns>
		/// 凡例アイテムの情報のリスト
		/// </returns>
		///
		public List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView a, ILegendSymbolProvider b, IOverlayItemView c)
		{
			// Overlays that are not annotation overlays get an empty list, not null.
			if (
				c is IAnnotationOverlayView
			){
				return BuildAnnotationLegendItems(c as IAnnotationOverlayView, a, b);
			}
			return new List<ILegendItemData>();
		}

		/// <summary>
		/// アノテーションオーバーレイの凡例情報を構築
		/// </summary>
		///
		/// <param name="a">アノテーションオーバーレイ</param>
		/// <param name="b">凡例の系列作成用情報</param>
		/// <param name="c">説明依頼者</param>
		///
		/// <returns>
		/// 凡例アイテムの情報のリスト
		/// </returns>
		///
		private List<ILegendItemData> BuildAnnotationLegendItems(IAnnotationOverlayView a, IItemizedLegendDataModel b, ILegendSymbolProvider c)
		{
			// The label in the overlay option becomes the legend text. Without a label, the
			// overlay contributes no legend item.
			var d = a._getAnnotationOverlayOption().label;

			if (d != null)
			{
				AnnotationLegendSymbolStyleBuilder2 e = new AnnotationLegendSymbolStyleBuilder2(a._annotationStyle());
				IValueFormatter f = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, b._getDefinition()._pluginCollection);
				return new List<ILegendItemData> { new LegendSymbolItem(b, c._legendSymbolViewBuilder, d, f, e) };
			}
			// A missing label yields null here, while the non-annotation branch yields an empty
			// list, so callers see both results.
			return null;
		}
	}
}
