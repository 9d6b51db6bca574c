/*
 * Registers annotations as a chart overlay plugin. It reports a fixed name, type and priority, and
 * answers overlay interface queries with itself. It creates an annotation overlay builder only for
 * bar, line, scatter and area cartesian plots, and otherwise returns null. A shared static
 * instance is provided.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
 
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// アノテーションのプラグインクラス
	/// </summary>
	///
	internal class AnnotationPlugin2 : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		/// <summary>
		/// プラグイン名
		/// </summary>
		///
		private string pluginName;
		/// <summary>
		/// タイプ
		/// </summary>
		///
		private string pluginType;
		/// <summary>
		/// プラグインの優先順位
		/// </summary>
		///
		private double pluginPriority;

		/// <summary>
		/// コンストラクタ
		/// </summary>
		///
		public AnnotationPlugin2()
		{
			name = "Annotation";
			type = "Annotation";
			// Name and type are both "Annotation", the same string a styled option must carry in
			// its type to be accepted by _buildOverlayDefinition.
			priority = 2d;
		}

		/// <summary>
		/// オーバーレイ定義を構築する
		/// </summary>
		///
		/// <param name="a">一般情報</param>
		/// <param name="b">各描画要素に対する設定</param>
		/// <param name="c">チャート定義情報</param>
		///
		/// <returns>
		/// オーバーレイ定義
		/// </returns>
		///
		public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition a, IChartOption b, IPlugin c)
		{
			// Plot definitions of any other kind get null, so no annotation overlay is built for
			// them.
			if (
				PlotDefinitionChecks._isBarCartesianPlotDefinition(a) ||
				PlotDefinitionChecks._isLineCartesianPlotDefinition(a) ||
				PlotDefinitionChecks._isScatterCartesianPlotDefinition(a) ||
				PlotDefinitionChecks._isAreaCartesianPlotDefinition(a)
			){
				// An option that already is a cartesian definition is passed to the builder as is.
				// Other options need the "Annotation" type tag checked below.
				if (b is ICartesianPlotDefinition){
					return new AnnotationOverlayBuilder(a, b as ICartesianPlotDefinition);
				}
				else if (b is IStyled){
					IStyled d = b as IStyled;

					if (d.type == "Annotation"){

						// The strict-mode flag is read only when the option supports it. Otherwise
						// a null flag is passed on.
						var f = d is IStrictModeOption ? ((IStrictModeOption)d)._strictMode : default(bool?);
						// The raw option values are wrapped in RangeOptions2, which supplies the
						// cartesian definition the builder's constructor requires.
						return new AnnotationOverlayBuilder(a, new RangeOptions2(b.option(), f));
					}
				}
			}

			return null;
		}

		/// <summary>
		/// プラグイン名
		/// </summary>
		///
		public string name
		{
			get { return pluginName; }
			private set { pluginName = value; }
		}

		/// <summary>
		/// タイプ
		/// </summary>
		///
		public string type
		{
			get { return pluginType; }
			private set { pluginType = value; }
		}

		/// <summary>
		/// 表示優先順位
		/// </summary>
		///
		public double priority
		{
			get { return pluginPriority; }
			private set { pluginPriority = value; }
		}

		/// <summary>
		/// インターフェースを取得する。
		/// </summary>
		///
		/// <param name="a">インターフェース名</param>
		///
		/// <returns>
		/// インターフェース情報
		/// </returns>
		///
		public IInterfaceQueryable queryInterface(string a)
		{
			// Both "Overlay" and "IOverlay" resolve to this same object, and any other name
			// returns null.
			if (
				a == "Overlay" ||
				a == "IOverlay"
			){
				return this;
			}
			return null;
		}

		/// <summary>
		/// Shared instance carrying the constructor's fixed name, type and priority.
		/// </summary>
		public static readonly AnnotationPlugin2 _defaultPlugin = new AnnotationPlugin2();
	}
}
