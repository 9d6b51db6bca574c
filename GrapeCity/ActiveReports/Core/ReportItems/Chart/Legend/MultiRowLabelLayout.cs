/*
 * Lays out axis labels in several stacked rows when the axis carries a filtered encoding with more
 * than one data field, and uses the base AxisLabelLayout2 behaviour otherwise. Each of the three
 * passes deals the labels round-robin into _rowCount rows and then works through them row by row.
 * _calculateMaxLabelSize and _measure combine the per-row sizes by taking the widest row and
 * summing the heights; _measure also allows for label rotation. _layout places each row's labels
 * on the scale, then moves the remaining area past that row.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Core;
using GrapeCity.ActiveReports.Core.Chart.Axis;
using GrapeCity.ActiveReports.Core.Chart.Series;
using GrapeCity.ActiveReports.Core.Diagnostics;
using GrapeCity.Core.Chart.Axis;
using GrapeCity.Core.Chart.Series;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Drawing.Text;
using GrapeCity.DataVisualization.Options;
using GrapeCity.DataVisualization.Option.Internal;
using GrapeCity.DataVisualization.Option.Internal.Axis;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class MultiRowLabelLayout : AxisLabelLayout2
	{
		/// <summary>
		/// Number of stacked label rows. With zero, every multi-field pass produces nothing, so the
		/// modulo in the row assignment is never reached.
		/// </summary>
		private readonly int _rowCount;

		public MultiRowLabelLayout(int rowCount)
		{
			_rowCount = rowCount;
		}

		public override ISize _calculateMaxLabelSize(IAxisView axis, List<IAxisPart> labels, IAxisLabelLayoutPolicy policy, IChartRenderer renderer, ISize availableSize)
		{
			if (!HasMultipleDataFields(axis))
			{
				return base._calculateMaxLabelSize(axis, labels, policy, renderer, availableSize);
			}

			// Guards the modulo below; with no rows the labels take no space.
			if ((_rowCount == 0 ? 0 : 1) == 0)
			{
				return GeometryFactory.buildSize(0, 0);
			}

			var rows = new BucketDictionary<int, List<IAxisPart>>();

			for (var rowIndex = 0; rowIndex < _rowCount; rowIndex += 1)
			{
				var row = new List<IAxisPart>();
				rows._set(rowIndex, row);
			}

			// Round-robin assignment: with 2 rows and 5 labels, row 0 gets labels 0, 2 and 4 and
			// row 1 gets labels 1 and 3, so neighbouring labels land on different rows.
			for (var labelIndex = 0; labelIndex < labels.Count; labelIndex += 1)
			{
				var row = rows._get(labelIndex % _rowCount);
				ArrayExtensions.Append(row, new[] { ArrayExtensions.Get(labels, labelIndex) });
			}

			var result = GeometryFactory.buildSize(0, 0);

			// Rows stack vertically, so the result width is the widest row and the height is the
			// sum of the rows; rows of 40x12 and 55x12 give 55x24.
			for (var rowIndex = 0; rowIndex < _rowCount; rowIndex += 1)
			{
				var rowSize = base._calculateMaxLabelSize(axis, rows._get(rowIndex), policy, renderer, availableSize);

				if (rowSize.width > result.width)
				{
					result.width = rowSize.width;
				}

				result.height += rowSize.height;
			}

			return result;
		}

		public override ISize _measure(IAxisView axis, List<IAxisPart> labels, IAxisLabelLayoutPolicy policy, IChartRenderer renderer, ISize availableSize)
		{
			BucketDictionary<int, List<IAxisPart>> rows = default(BucketDictionary<int, List<IAxisPart>>);

			int rowIndex = default;

			double angle = default, width = default, height = default;

			double? correctAngle = default;

			double radians = default;

			if (!HasMultipleDataFields(axis))
			{
				return base._measure(axis, labels, policy, renderer, availableSize);
			}

			if ((_rowCount == 0 ? 0 : 1) == 0)
			{
				return GeometryFactory.buildSize(0, 0);
			}

			// Paired with the restoreTransform before the return. The axis label style is applied
			// inside this pair, so the per-row measurement uses it.
			renderer.beginTransform();

			rows = new BucketDictionary<int, List<IAxisPart>>();

			rowIndex = 0;

			while ((rowIndex >= _rowCount ? 0 : 1) != 0)
			{
				var row = new List<IAxisPart>();
				rows._set(rowIndex, row);
				rowIndex += 1;
			}

			for (var labelIndex = 0; labelIndex < labels.Count; labelIndex += 1)
			{
				var row = rows._get(labelIndex % _rowCount);
				ArrayExtensions.Append(row, new[] { ArrayExtensions.Get(labels, labelIndex) });
			}

			ChartStyleConverter._applyTextStyleOption(renderer, axis._getDefinition()._option.labelStyle);
			var result = GeometryFactory.buildSize(0, 0);

			for (var index = 0; index < _rowCount; index += 1)
			{
				var rowSize = base._calculateMaxLabelSize(axis, rows._get(index), policy, renderer, availableSize);
				correctAngle = axis._getCorrectAngle();

				angle = (double)correctAngle.Value;

				radians = angle * System.Math.PI / 180.0;

				width = rowSize.width;

				height = rowSize.height;

				// A rotated row is sized by its bounding box: width w|cos a| + h|sin a| and height
				// w|sin a| + h|cos a|. At 90 degrees a 50x10 row becomes 10x50; at 0 the row keeps
				// its unrotated size.
				if (angle != 0)
				{
					width = rowSize.width * System.Math.Abs(System.Math.Cos(radians)) + rowSize.height * System.Math.Abs(System.Math.Sin(radians));

					height = rowSize.width * System.Math.Abs(System.Math.Sin(radians)) + rowSize.height * System.Math.Abs(System.Math.Cos(radians));
				}
				result.width = System.Math.Max(result.width, width);
				result.height += height;
			}

			renderer.restoreTransform();
			return result;
		}

		public override void _layout(IAxisView axis, List<IAxisPart> labels, IAxisLabelLayoutPolicy policy, IChartRenderer renderer, IRectangle bounds, IRenderContext context)
		{
			ISize labelSize = default;

			if (!HasMultipleDataFields(axis))
			{
				base._layout(axis, labels, policy, renderer, bounds, context);
				return;
			}

			if ((_rowCount == 0 ? 0 : 1) == 0)
			{
				return;
			}

			renderer.beginTransform();
			// The label style is applied after the general text style, both inside the transform
			// pair that ends at restoreTransform.
			ChartStyleConverter._applyTextStyleOption(renderer, axis._getDefinition()._option.textStyle);
			ChartStyleConverter._applyTextStyleOption(renderer, axis._getDefinition()._option.labelStyle);
			var rows = new BucketDictionary<int, List<IAxisPart>>();

			for (var rowIndex = 0; rowIndex < _rowCount; rowIndex += 1)
			{
				var row = new List<IAxisPart>();
				rows._set(rowIndex, row);
			}

			for (var labelIndex = 0; labelIndex < labels.Count; labelIndex += 1)
			{
				var row = rows._get(labelIndex % _rowCount);
				ArrayExtensions.Append(row, new[] { ArrayExtensions.Get(labels, labelIndex) });
			}
			var correctAngle = axis._getCorrectAngle();

			// A missing angle is treated as 0, so the labels are laid out unrotated.
			var angle = (!correctAngle.HasValue ? 0 : 1) != 0 ? (double)correctAngle.Value : 0.0;

			var radians = HashHelper._degreeToRadian(angle);
			var padding = GetLabelPadding(axis);
			var outside = IsOutsideLabel(axis);
			// Works on a copy of bounds, because the row loop shifts and shrinks it, and the
			// caller's rectangle is left unchanged.
			var area = bounds.clone();

			for (var rowIndex = 0; rowIndex < _rowCount; rowIndex += 1)
			{
				var row = rows._get(rowIndex);
				double maxHeight = 0, maxWidth = 0, rowHeight = 0;

				using (var enumerator = row.GetEnumerator()) while (enumerator.MoveNext())
				{
					var label = enumerator.Current;

					// Labels are measured only when the axis label position differs from the
					// default enum value; otherwise their size is taken as zero in the placement
					// loop.
					if (axis._labels() != default(GrapeCity.DataVisualization.Options.AxisPosition))
					{
						label._setAutoOverflow(axis._autoOverflow);
						labelSize = MeasureWrappedLabel(axis, policy, renderer, area.size, label, row.Count, angle);
						label._measure(renderer, labelSize);
						var measured = label._textView()._getMeasureInfo()._size;
						maxHeight = System.Math.Max(measured.height, maxHeight);
						maxWidth = System.Math.Max(measured.width, maxWidth);
					}
				}

				// Row height is the vertical extent of the largest label once rotated. At 30
				// degrees, a widest label of 60 and a tallest of 12 give 60*0.5 + 12*0.866, about
				// 40.4.
				rowHeight = maxWidth * System.Math.Sin(System.Math.Abs(radians)) + maxHeight * System.Math.Cos(System.Math.Abs(radians));

				using (var enumerator = row.GetEnumerator()) while (enumerator.MoveNext())
				{
					var label = enumerator.Current;
					var size = axis._labels() != default(GrapeCity.DataVisualization.Options.AxisPosition) ? label._textView()._getMeasureInfo()._size : GeometryFactory.buildSize(0, 0);
					var value = axis._scaleModel._value(label.tick);

					// Ticks with no scale position, or with a NaN one, are hidden and skipped
					// rather than placed.
					if (!value.HasValue || NumberUtil.isNaN(value))
					{
						label._visible = false;
						continue;
					}
					// x comes from the tick's scale value; y is set below according to the side.
					var location = GeometryFactory.buildPoint(value.Value, 0);

					// Outside labels hang from the top of the remaining area and inside labels
					// stand on its bottom edge, each offset by the matching padding.
					if (outside)
					{
						location.y = area.top + padding.top;
						label._setRotatedRectangle(RotatedRectangle._fromTopConnectingPoint(location, size, radians));
						label._setTextLocation(location);
						label._setTextAngle(angle);
						label._layout(renderer, BuildLowerRect(location, size, angle), context);
					}
					else
					{
						location.y = area.bottom - padding.bottom;
						label._setRotatedRectangle(RotatedRectangle._fromBottomConnectingPoint(location, size, radians));
						label._setTextLocation(location);
						label._setTextAngle(angle);
						label._layout(renderer, BuildRightRect(location, size, angle), context);
					}
				}

				// Outside rows move the top past the row just placed. Both cases shrink the
				// height, so for inside labels the bottom edge moves up and the next row sits
				// above this one.
				if (outside)
				{
					area.top += rowHeight;
				}
				area.height -= rowHeight;
			}

			renderer.restoreTransform();
		}

		/// <summary>
		/// Returns true as soon as any dimension has a definition whose encoding is an
		/// IFilteredDefinition with more than one data field definition. Dimensions without a
		/// definition are skipped, and an axis with no dimensions yields false.
		/// </summary>
		private bool HasMultipleDataFields(IAxisView axis)
		{
			using (var enumerator = axis._getDimensions().GetEnumerator()) while (enumerator.MoveNext())
			{
				var definition = enumerator.Current._getDefinition();

				if (definition == null)
				{
					continue;
				}

				if ((!(definition._getEncodingDefinition() is IFilteredDefinition)))
				{
					continue;
				}

				if (definition._getDataFieldDefinitions().Length <= 1)
				{
					continue;
				}

				return true;
			}
			return false;
		}
	}
}
