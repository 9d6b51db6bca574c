/*
 * Adapts a legend style view to the legend content role by forwarding each layout stage to the
 * wrapped LegendStyleBase. Measuring returns the wrapped view's result unchanged, and layout
 * completion hands it the available rectangle. Rendering draws the base content first and the
 * wrapped view on top. Hit testing asks the wrapped view first and falls back to the base only
 * when that returns null. The wrapped view is fixed at construction and exposed through
 * _getLegendAxisView for callers that need its ticks.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	#region 类LegendAxisContent

	/// <summary>
	/// 表示通过色阶显示图例相关数据的视图
	/// </summary>
	internal class LegendAxisContent : LegendViewBase
	{
		#region 字段LegendAxisContent.legendAxisView
		/// <summary>
		/// Set once in the constructor; every measure, layout, render and hit-test call on this
		/// content is routed to it.
		/// </summary>
		private readonly LegendStyleBase legendAxisView;
		#endregion 字段LegendAxisContent.legendAxisView

		#region 方法LegendAxisContent.LegendAxisContent
		/// <summary>
		/// 创建一个表示色阶图例视图的实例
		/// </summary>
		/// <param name="target">该视图所依附的逻辑视图</param>
		/// <param name="legendAxisView">该视图表示的坐标轴</param>
		public LegendAxisContent(ILegendView target, LegendStyleBase legendAxisView)
			: base(target)
		{
			this.legendAxisView = legendAxisView;
		}
		#endregion 方法LegendAxisContent.LegendAxisContent

		#region 方法LegendAxisContent._getLegendAxisView
		/// <summary>
		/// 获取该视图表示的坐标轴
		/// </summary>
		/// <returns>该视图表示的坐标轴</returns>
		public LegendStyleBase _getLegendAxisView()
		{
			return legendAxisView;
		}
		#endregion 方法LegendAxisContent._getLegendAxisView

		#region 方法LegendAxisContent._measure
		/// <summary>
		/// 调用视图的度量过程
		/// </summary>
		/// <param name="ctx">作为上下文的对象</param>
		/// <param name="constraint">作为约束以及可用区域的对象</param>
		/// <returns>度量的结果</returns>
		public override IMeasureResult _measure(IChartRenderer ctx, ISize constraint)
		{
			return legendAxisView._measure(ctx, constraint);
		}
		#endregion 方法LegendAxisContent._measure

		#region 方法LegendAxisContent.RenderContent
		/// <summary>
		/// 渲染色阶自身以及色阶的坐标轴
		/// </summary>
		/// <param name="ctx">题名的上下文</param>
		/// <param name="availableRect">用于渲染的矩形区域</param>
		/// <param name="cand">渲染时用于存储的渲染对象</param>
		protected override void RenderContent(IChartRenderer ctx, IRectangle availableRect, IRenderContext cand)
		{
			// Base content is drawn before the wrapped view, so the color bar and its axis paint
			// over it.
			base.RenderContent(ctx, availableRect, cand);
			legendAxisView._render(ctx, cand);
		}
		#endregion 方法LegendAxisContent.RenderContent

		#region 方法LegendAxisContent.HitTestOffset
		/// <summary>
		/// 命中测试
		/// </summary>
		/// <param name="position">命中测试的坐标</param>
		/// <param name="depth">命中测试的深度</param>
		/// <param name="filter">命中测试结果的筛选条件</param>
		/// <returns>命中测试的结果</returns>
		protected override IHitTestResult HitTestOffset(IPoint2 position, int depth, IPredicate<IHitTestResult> filter)
		{
			// A non-null hit on the wrapped view wins; the base hit test only runs when the
			// wrapped view reports nothing at this position.
			var ht = legendAxisView._hitTest(position, depth, filter);
			if (ht != null)
				return ht;
			return base.HitTestOffset(position, depth, filter);
		}
		#endregion 方法LegendAxisContent.HitTestOffset

        #region 方法LegendAxisContent.OnLayoutComplete
        /// <summary>
        ///  对表示色阶自身以及色阶的坐标轴进行布局
        /// </summary>
        /// <param name="ctx">当前上下文</param>
        /// <param name="availableRect">用于进行布局的矩形区域</param>
        /// <param name="cand">布局时用于缓存的布局对象</param>
        protected override void OnLayoutComplete(IChartRenderer ctx, IRectangle availableRect, IRenderContext cand)
        {
            // Only the wrapped view is laid out here; the base implementation is not called.
            legendAxisView._layout(ctx, availableRect, cand);
        }
        #endregion 方法LegendAxisContent.OnLayoutComplete
    }
	#endregion 类LegendAxisContent
}
