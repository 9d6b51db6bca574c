/*
 * List view for the legends on one side of the plot: left and right stack legends vertically, top
 * and bottom stack them horizontally. LayoutGroups sums the legend sizes along the stacking axis
 * and takes the largest cross-axis extent, margins included. It then places a strip of that size
 * against its side of the bounds and records it with _setRectangle.
 */
using System;
using System.Collections.Generic;
using GrapeCity.ActiveReports.Core.PageReportModel;
using GrapeCity.ActiveReports.Core.Rendering.Internal;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PositionedLegendListView : LegendCollectionView
	{
		private LegendPosition position;

		public LegendPosition _position
		{
			get
			{
				return this.position;
			}
			set
			{
				this.position = value;
			}
		}

		public PositionedLegendListView(ILegendLayerView owner, List<ILegendView> legends, LegendPosition position) : base(owner, legends)
		{
			this._position = position;
		}

		/// <summary>
		/// Only Left and Right count as vertical; Top, Bottom and any other value are treated as
		/// horizontal.
		/// </summary>
		protected override bool _isVertical()
		{
			LegendPosition position = this._position;
			if (position == LegendPosition.Left)
			{
				return true;
			}
			return position == LegendPosition.Right;
		}

		protected override void LayoutGroups(List<ISize> maxSizes, List<ISize> sizes, List<ILegendView> legends, IRectangle bounds, double offset)
		{
			// left collects the largest cross-axis extent and top the running length along the
			// stack, starting at offset.
			double left = (double)0;
			int counts = legends.Count;
			double top = offset;
			for (int i = 0; i < counts; i++)
			{
				ILegendView item = legends[i];
				ISize size = sizes[i];
				MarginOption reportMargin = item._margin();
				if (this._isVertical())
				{
					// Vertical case: heights add up, and widths plus left and right margins take
					// the maximum; for sizes 80x20 and 60x30 with margins of 5 on each side and
					// offset 0, top ends at 50 and left at 90.
					top += size.height;
					left = Math.Max(size.width + reportMargin.Left + reportMargin.right, left);
				}
				else
				{
					top += size.width;
					left = Math.Max(size.height + reportMargin.Top + reportMargin.bottom, left);
				}
			}
			ISize _obj;
			if (this._isVertical())
			{
				// With several legends, a group max width caps the cross extent; otherwise, a set
				// group width replaces it.
				if (this.HasMultipleLegends())
				{
					double? maxWidth = this._groupMaxWidth();
					double? width = this._groupWidth();
					if (maxWidth.HasValue)
					{
						left = Math.Min((double)maxWidth.Value, left);
					}
					else if (width.HasValue)
					{
						left = (double)width.Value;
					}
				}
				// The stack length is clipped to the available height.
				_obj = GeometryFactory.buildSize(left, Math.Min(top, bounds.height));
			}
			else
			{
				if (this.HasMultipleLegends())
				{
					double? maxHeight = this._groupMaxHeight();
					double? height = this._groupHeight();
					if (maxHeight.HasValue)
					{
						left = Math.Min((double)maxHeight.Value, left);
					}
					else if (height.HasValue)
					{
						left = (double)height.Value;
					}
				}
				// Horizontal case: the summed widths, clipped to the bounds width, become the
				// strip width, and the cross extent becomes its height.
				_obj = GeometryFactory.buildSize(Math.Min(top, bounds.width), left);
			}
			// The strip starts as the full bounds and is trimmed to the computed size against its
			// own edge; for Right with bounds.right 500 and width 90, left becomes 410.
			IRectangle _obj1 = bounds.clone();
			switch (this._position)
			{
				case LegendPosition.Left:
					_obj1.width = _obj.width;
					break;
				case LegendPosition.Right:
					_obj1.left = bounds.right - _obj.width;
					_obj1.width = _obj.width;
					break;
				case LegendPosition.Top:
					_obj1.height = _obj.height;
					break;
				case LegendPosition.Bottom:
					_obj1.height = _obj.height;
					_obj1.top = bounds.bottom - _obj.height;
					break;
			}
			this._setRectangle(_obj1);
		}
	}
}
