/*
 * Sizes and positions a color bar with a ruler of ticks beside it. _init must run first: it turns
 * the ticks into consecutive segments, takes the length-per-value ratio from the segment with the
 * lowest GetDensity, gives each tick a distance along the bar proportional to its value, and
 * derives the overall size including label margins. _translateTo then fixes the top-left corner.
 * After that, _getBarRect, _getTickRect and _layoutTicks read that offset and the stored size to
 * place the bar, the tick area, and each tick's line and label.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	#region 类LegendAxisLayout

	/// <summary>
	/// 表示尺子的坐标轴
	/// </summary>
	internal class LegendAxisLayout
	{
		#region 字段LegendAxisLayout.TICK_LEN
		/// <summary>
		/// 刻度的长度
		/// </summary>
		public const double TICK_LEN = 5;
		#endregion 字段LegendAxisLayout.TICK_LEN

		#region 字段LegendAxisLayout
		/// <summary>
		/// Segments between neighbouring ticks; this stays empty unless _init runs with at least
		/// two ticks.
		/// </summary>
		private List<LegendSegment> distances;
		private readonly List<LegendItem4> ticks;
		private readonly bool isHorizontal;
		private readonly double colorbarWidth;
		/// <summary>
		/// Top-left corner set by _translateTo; both rectangles and all tick positions are relative
		/// to it, so they sit at the origin until it is called.
		/// </summary>
		private double offsetX;
		private double offsetY;
		#endregion 字段LegendAxisLayout

		#region 属性LegendAxisLayout.size
		/// <summary>
		/// 获取或设置尺子的大小
		/// </summary>
		public ISize size { get; set; }
		#endregion 属性LegendAxisLayout.size

		#region 方法LegendAxisLayout.LegendAxisLayout
		/// <summary>
		/// 创建一个表示尺子坐标轴的示例
		/// </summary>
		/// <param name="allTicks">所有刻度的对象</param>
		/// <param name="colorbarWidth">色带的大小</param>
		/// <param name="horizontal">是否水平</param>
		public LegendAxisLayout(List<LegendItem4> allTicks, double colorbarWidth, bool horizontal)
		{
            distances = new List<LegendSegment>();
			this.ticks = allTicks;
			this.colorbarWidth = colorbarWidth;
			isHorizontal = horizontal;
		}
		#endregion 方法LegendAxisLayout.LegendAxisLayout

		#region 方法LegendAxisLayout._init
		/// <summary>
		/// 对坐标轴内的刻度（如果存在）进行初始化
		/// </summary>
		/// <param name="ctx">上下文对象</param>
		public void _init(IChartRenderer ctx)
		{
			// With no ticks the axis collapses to a square of the color bar width and no segments
			// are built.
			if (ticks.Count == 0)
			{
				size = GeometryFactory.buildSize(colorbarWidth, colorbarWidth);
				return;
			}
			distances = _calculate(ticks);
            // Picks the segment with the lowest GetDensity; on ties the earliest one is kept,
            // because only a strictly smaller value replaces it.
            double minLen = distances.Count > 0 ? distances[0].GetDensity() : 0;
			int vertiacalIndex = 0;
			for (int i = 1; i < distances.Count; i++)
			{
				if (minLen > distances[i].GetDensity())
				{
                    minLen = distances[i].GetDensity();
					vertiacalIndex = i;
				}
			}
			double offsetBase = ticks[0].value;

			double valueRange = ticks[ticks.Count - 1].value - offsetBase;
			// The chosen segment's required length per value span scales the whole range. Example:
			// ticks 0, 50 and 100, with the chosen segment needing 40 for a span of 50, give
			// allLen = 100 * 40 / 50 = 80. A single tick gives a zero range, so the ternary never
			// indexes the empty segment list.
			double allLen = valueRange == 0 ? 0 : valueRange * distances[vertiacalIndex].GetRequiredLength() / distances[vertiacalIndex].GetValueSpan();
			double maxOfOtherSide = 0;
			foreach (var tick in ticks)
			{
				// Linear position measured from the first tick's value; with the numbers above,
				// the tick at 50 lands at 80 * 50 / 100 = 40.
				tick.actualDistance = valueRange == 0 ? 0 : allLen * (tick.value - offsetBase) / valueRange;
				maxOfOtherSide = MathHelper.huv(tick._maxSide(), maxOfOtherSide);
			}
            maxOfOtherSide += BAR_TICK_SPACE;
			// Adds room for the first and last labels at the two ends of the axis; _getBarRect
			// subtracts the same amounts to recover the bar span.
			allLen += _removeSideHalfMarginOfFirstLabelAndLast() + _removeSideHalfMarginOfLastLabelAndLast();
			if (!isHorizontal)
				size = GeometryFactory.buildSize(maxOfOtherSide + colorbarWidth, allLen);
			else
				size = GeometryFactory.buildSize(allLen, maxOfOtherSide + colorbarWidth);
        }
		#endregion 方法LegendAxisLayout._init

		#region 方法LegendAxisLayout._translateTo
		/// <summary>
		/// 移动所有元素到指定位置
		/// </summary>
		/// <param name="createPosition">移动到的列表的左上角的x位置</param>
		/// <param name="createPosition0">移动到的列表的左上角的y位置</param>
		public void _translateTo(double createPosition, double createPosition0)
		{
			this.offsetX = createPosition;
			this.offsetY = createPosition0;
		}
		#endregion 方法LegendAxisLayout._translateTo

		#region 方法LegendAxisLayout._getTickRect
		/// <summary>
		/// 获取刻度尺子的区域
		/// </summary>
		/// <returns>刻度尺子区域大小的矩形</returns>
		public IRectangle _getTickRect()
		{
			double x = offsetX;
			double y = offsetY;
			
			// The tick area is the part of the size beyond the color bar: below it when
			// horizontal, to its right when vertical.
			return isHorizontal
			? GeometryFactory.buildRectangle(x, y + colorbarWidth, size.width, size.height - colorbarWidth)
			: GeometryFactory.buildRectangle(x + colorbarWidth, y, size.width - colorbarWidth, size.height);
		}
		#endregion 方法LegendAxisLayout._getTickRect

		#region 方法LegendAxisLayout._getBarRect
		/// <summary>
		/// 获取刻度条的区域
		/// </summary>
		/// <returns>刻度条区域大小的矩形</returns>
		public IRectangle _getBarRect()
		{
			double x = offsetX;
			double y = offsetY;
			double width, height;
			if (!isHorizontal)
			{
				// The bar starts after the first label's margin and stops before the last label's,
				// so its length equals allLen as it was before the margins were added.
				y += _removeSideHalfMarginOfFirstLabelAndLast();
				height = size.height - _removeSideHalfMarginOfFirstLabelAndLast() - _removeSideHalfMarginOfLastLabelAndLast();
				width = colorbarWidth;
			}
			else
			{
				x += _removeSideHalfMarginOfFirstLabelAndLast();
				width = size.width - _removeSideHalfMarginOfFirstLabelAndLast() - _removeSideHalfMarginOfLastLabelAndLast();
				height = colorbarWidth;
			}
			return GeometryFactory.buildRectangle(x, y, width, height);
		}
		#endregion 方法LegendAxisLayout._getBarRect

		#region 方法LegendAxisLayout._layoutTicks
		/// <summary>
		/// 配置刻度的位置
		/// </summary>
		/// <param name="ctx">当前上下文</param>
		/// <param name="cand">用于刻度的绘制的矩形区域</param>
		public void _layoutTicks(IChartRenderer ctx, IRenderContext cand)
		{
            IRectangle barRect = _getBarRect();
			IRectangle tickRect = _getTickRect();
            if (isHorizontal)
			{
				foreach (var tick in ticks)
				{
					// The label center lies past the tick line's far end, offset further by the
					// label height divided by EmbeddedArrays.GetDouble(24).
					var labelY = barRect.bottom + EmbeddedArrays.GetDouble(28) + tick.size.height / EmbeddedArrays.GetDouble(24);
					double x;
					x = barRect.left + tick.actualDistance;
                    tick.start = GeometryFactory.buildPoint(x, barRect.bottom + EmbeddedArrays.GetDouble(28));
                    tick.end = GeometryFactory.buildPoint(x, barRect.bottom);
					tick.labelCenter = GeometryFactory.buildPoint(x, labelY);
					tick._layout(ctx, cand);
				}
			}
			else
			{
				foreach (var tick in ticks)
				{
					// Vertical ticks are measured up from the bar's bottom, so the first tick sits
					// at the bottom and later ticks rise.
					double y = barRect.bottom - tick.actualDistance;
                    tick.start = GeometryFactory.buildPoint(tickRect.left + EmbeddedArrays.GetDouble(28), y);
                    tick.end = GeometryFactory.buildPoint(tickRect.left, y);
					// The label center is offset from the tick area's left edge by BAR_TICK_SPACE
					// plus the label width divided by EmbeddedArrays.GetDouble(24).
					var labelX = tickRect.left + BAR_TICK_SPACE + tick.size.width / EmbeddedArrays.GetDouble(24);
					tick.labelCenter = GeometryFactory.buildPoint(labelX, y);
					tick._layout(ctx, cand);
				}
			}
		}
		#endregion 方法LegendAxisLayout._layoutTicks

		#region 字段LegendAxisLayout.BAR_TICK_SPACE
		/// <summary>
		/// 色带到刻度的距离
		/// </summary>
		public static readonly double BAR_TICK_SPACE = EmbeddedArrays.GetDouble(29);
		#endregion 字段LegendAxisLayout.BAR_TICK_SPACE

		#region 方法LegendAxisLayout._removeSideHalfMarginOfFirstLabelAndLast
		/// <summary>
		/// 从最终尺子的长度中去除第一个标签的半边距
		/// </summary>
		/// <returns>第一个标签的半边距的长度</returns>
		double _removeSideHalfMarginOfFirstLabelAndLast()
		{
			if (ticks.Count == 0)
				return 0;
			return ticks[0]._sumSide() / EmbeddedArrays.GetDouble(24);
		}
		#endregion 方法LegendAxisLayout._removeSideHalfMarginOfFirstLabelAndLast

		#region 方法LegendAxisLayout._removeSideHalfMarginOfLastLabelAndLast
		/// <summary>
		/// 从最终尺子的长度中去除最后一个标签的半边距
		/// </summary>
		/// <returns>最后一个标签的半边距的长度</returns>
		double _removeSideHalfMarginOfLastLabelAndLast()
		{
			if (ticks.Count == 0)
				return 0;
			return ticks[ticks.Count - 1]._sumSide() / EmbeddedArrays.GetDouble(24);
		}
		#endregion 方法LegendAxisLayout._removeSideHalfMarginOfLastLabelAndLast

		#region 方法LegendAxisLayout._calculate
		/// <summary>
		/// 计算所有刻度之间的距离
		/// </summary>
		/// <param name="tms">所有刻度的对象</param>
		/// <returns>一组刻度之间的距离</returns>
		List<LegendSegment> _calculate(List<LegendItem4> tms)
		{
			// Requires a non-empty list, and _init only calls this after checking the count. n
			// ticks yield n - 1 segments, each pairing a tick with the next one.
			LegendItem4 before = tms[0];
            var ret = new List<LegendSegment>();

			for (int i = 1; i < tms.Count; i++)
			{
				ret.Add(new LegendSegment(before, tms[i]));
				before = tms[i];
			}
			return ret;
		}
		#endregion 方法LegendAxisLayout._calculate
	}
	#endregion 类LegendAxisLayout
}
