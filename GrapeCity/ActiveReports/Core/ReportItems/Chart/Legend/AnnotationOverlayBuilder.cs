using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
 
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// アノテーションオーバーレイビュービルダークラス
	/// </summary>
	///
	internal class AnnotationOverlayBuilder : OverlayViewFactory<ICartesianPlotDefinition>
	{
		/// <summary>
		/// 初期化を行います。
		/// </summary>
		///
		/// <param name="a">プロット定義</param>
		/// <param name="b">オーバーレイ定義情報</param>
		///
		public AnnotationOverlayBuilder(IPlotDefinition a, ICartesianPlotDefinition b)
			: base(a, b, new AnnotationLegendSymbolBuilder2())
		{
		}

		/// <summary>
		/// オーバーレイビューを構築する
		/// </summary>
		///
		/// <param name="a">データ</param>
		///
		/// <returns>
		/// オーバーレイビュー
		/// </returns>
		///
		public override IOverlayItemView _buildOverlayView(IPlotView a)
		{
			if (
				!(a is CartesianPlotView2) &&
				a is CartesianPlotView3
			){
				return new SizedRangeOverlayView<CartesianPlotView3, ICartesianPlotDefinition, AnnotationOverlayBuilder>(a as CartesianPlotView3, this);
			}
			return null;
		}

		/// <summary>
		/// 凡例の系列作成用ビルダー取得
		/// </summary>
		///
		/// <returns>
		/// 凡例のビルダー
		/// </returns>
		///
		public override ILegendItemModelBuilder _getLegendItemsBuilder()
		{
			return new AnnotationLegendItemsBuilder3();
		}
	}
}
