/*
 * Legend symbol factory for annotations. It draws a rectangle whose styling comes from the style
 * builder supplied by the legend item's data.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using System;
 
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// アノテーションの凡例用シンボルを作成するビルダー
	/// </summary>
	///
	internal class AnnotationLegendSymbolBuilder2 : ILegendSymbolViewFactory
	{
		/// <summary>
		/// プロパティキャッシング
		/// </summary>
		///
		private IEquatable<PlotConfig2> plotConfigOptionUsageEqualityComparer;

		/// <summary>
		/// プラグイン設定オプションの使用状況の等価性比較をサポートする方法を提供します。
		/// </summary>
		///
		public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer
		{
			get { return plotConfigOptionUsageEqualityComparer; }
			private set { plotConfigOptionUsageEqualityComparer = value; }
		}

		/// <summary>
		/// 初期化を行います。
		/// </summary>
		///
		public AnnotationLegendSymbolBuilder2()
		{
			// The setter is private and only ever assigned null here, so this comparer property
			// stays null for every instance.
			_plotConfigOptionUsageEqualityComparer = null;
		}

		/// <summary>
		/// 凡例用のシンボルを作成するビルダー
		/// </summary>
		///
		/// <param name="a">チャート定義情報</param>
		/// <param name="b">一般情報</param>
		///
		/// <returns>
		/// 凡例用シンボルビルダー
		/// </returns>
		///
		public ILegendSymbolView _buildLegendSymbolView(ILegendItemView a, IPlotDefinition b)
		{
			ILegendSymbolView c = null;
			// Items whose data is not a symbol definition get no symbol, and the method then
			// returns null.
			if (a._data is ILegendSymbolDefinition)
			{
				ILegendSymbolStyleBuilder d = (a._data as ILegendSymbolDefinition)._getLegendSymbolStyleBuilder();
				// 系列ビルダーから作れる凡例のシンボルビルダー
				c = new RectangleLegendSymbol(a, d);
			}
			return c;
		}
	}
}
