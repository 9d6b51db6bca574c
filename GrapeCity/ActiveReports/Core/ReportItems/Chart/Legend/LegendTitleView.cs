/*
 * Color scale legend view. It builds a LegendAxisContent around a LegendTickAxis whose color,
 * ticks and format come from LightnessRange, and it renders by drawing only that content view.
 * Label traversal reaches both the base labels and every tick label of the axis.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	#region LegendTitleView

	/// <summary>
	/// 表示图例，并支持色阶表示
	/// </summary>
	internal class LegendTitleView : ViewBase<IColorLegendDataModel>
	{
		#region 方法LegendTitleView.LegendTitleView
		/// <summary>
		/// 创建一个表示色阶图例的示例
		/// </summary>
		/// <param name="target">该对象关联的逻辑视图</param>
		/// <param name="legendOption">该图例的选项设置</param>
		public LegendTitleView(IChartPlot target, IColorLegendDataModel legendOption)
			: base(target, legendOption)
		{
		}
		#endregion 方法LegendTitleView.LegendTitleView

        #region 方法LegendTitleView._hasTittle
        /// <summary>
        ///  检查是否有题名
        /// </summary>
        /// <returns>如果有题名则返回true，否则返回false</returns>
        public bool _hasTittle()
        {
            return _getTitle().Length > 0;
        }
        #endregion 方法LegendTitleView._hasTittle

		#region 方法LegendTitleView.CreateContentView
		/// <summary>
		/// 创建表示色阶的内容视图
		/// </summary>
		/// <returns>创建的结果</returns>
		protected override ILegendContentView CreateContentView()
		{
			// The orientation chooses which of two embedded values is passed to
			// LightnessRange._linearColor.
			var axisLayout = (int)_orientation() != 0 ? EmbeddedArrays.GetInt(27) : EmbeddedArrays.GetInt(29);
            var bi = new LegendTickAxis(this, LightnessRange._linearColor(axisLayout), LightnessRange._ticks(), LightnessRange._format());
            return new LegendAxisContent(this, bi);
        }
		#endregion 方法LegendTitleView.CreateContentView

		#region 方法LegendTitleView.RenderContent
		/// <summary>
		/// 渲染图例本身及其相关性对象的绘制过程
		/// </summary>
		/// <param name="ctx">当前的上下文</param>
		/// <param name="cand">渲染时缓存的渲染对象值</param>
		protected override void RenderContent(IChartRenderer ctx, IRenderContext cand)
		{
			// Only the content view is rendered; the base implementation is not called.
			_contentView()._render(ctx, cand);
		}
		#endregion 方法LegendTitleView.RenderContent

		#region 方法LegendTitleView._traverseLabelView
		/// <summary>
		/// 遍历标签的视图
		/// </summary>
		/// <typeparam name="TContext">有上下文的类型</typeparam>
		/// <param name="cb">每一次循环的运行方法</param>
		/// <param name="context">每一次循环所传入的上下文对象</param>
		public override void _traverseLabelView<TContext>(Handler2<ITextLabelView, TContext> cb, TContext context)
        {
            base._traverseLabelView<TContext>(cb, context);
            if (context != null && context._cancel)
                return;
            // The casts rely on CreateContentView having built a LegendAxisContent around a
            // LegendTickAxis. Traversal stops as soon as a callback sets _cancel on a non-null
            // context, checked after the base labels and after each tick.
            foreach (var tm in (((_contentView() as LegendAxisContent)._getLegendAxisView()) as LegendTickAxis)._getTicks())
			{
				cb(tm, context);
				if (context != null && context._cancel)
					return;
			}
		}
		#endregion 方法LegendTitleView._traverseLabelView
	}
	#endregion LegendTitleView
}
