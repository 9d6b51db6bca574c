/*
 * Converts a rectangle's border-radius options into a closed outline made of sampled x and y point
 * lists. Each corner option is turned into pixels, either as a fraction of the side or as a fixed
 * value. _ratioOfConvertPercentageToPixel works out one shared divisor from how much the corner
 * pairs on each side take up, so the corners can be scaled together.
 * _createPtsFromBorderRadiusRect divides every corner by that ratio, splits the point budget over
 * eight edge and corner segments, and samples them with BezierMath into a PathData.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class BorderRadiusHelper
	{
		/// <summary>
		/// Works like GetPixelValue, except that the pixel result is divided by ratio, so every
		/// corner shrinks by the same factor.
		/// </summary>
		public static double _getCssPixelValueWithRatio(ValueOption option, double size, double ratio)
		{
			if ((option == null ? 0 : 1) == 0)
			{
				return EmbeddedArrays.GetDouble(0);
			}
			// Only the option type matching the embedded code is scaled by size; for example,
			// value 0.1 on a side of 200 gives 20 before the division. Any other type is used as a
			// fixed value.
			if ((int)option.Type == EmbeddedArrays.GetInt(2))
			{
				return option.value * size / ratio;
			}
			return option.value / ratio;
		}
		public static double _ratioOfConvertPercentageToPixel(IBorderRadius borderRadius, double width, double height)
		{
			// Throws ChartException2 for a missing radius or a degenerate size, passing the three
			// inputs as error arguments. _createPtsFromBorderRadiusRect checks the same conditions
			// first so that it never reaches this throw.
			if (borderRadius == null || EmbeddedArrays.GetDouble(0) == width || height == EmbeddedArrays.GetDouble(0))
			{
				object[] args = new object[EmbeddedArrays.GetInt(14)];
				args[EmbeddedArrays.GetInt(0)] = borderRadius;
				args[EmbeddedArrays.GetInt(1)] = width;
				args[EmbeddedArrays.GetInt(2)] = height;
				throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), args);
			}
			// If StyleOptionMerger reports both the horizontal and the vertical radius groups as
			// empty, there is nothing to scale, so this throws as well.
			if (StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) && StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius))
			{
				object[] args = new object[EmbeddedArrays.GetInt(1)];
				args[EmbeddedArrays.GetInt(0)] = borderRadius;
				throw new ChartException2((GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(24), args);
			}
			// A missing horizontal group makes all four horizontal corners null, and GetPixelValue
			// then gives each one the embedded default.
			ValueOption hTopLeft = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.topLeft : null;
			ValueOption hTopRight = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.topRight : null;
			ValueOption hBottomLeft = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.bottomLeft : null; 
			ValueOption hBottomRight = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.bottomRight : null;
			// The two top corners share the width, and so do the two bottom corners. Each pair's
			// sum is combined with the width through MathHelper.huv.
			double topSum = GetPixelValue(hTopLeft, width) + GetPixelValue(hTopRight, width);
			double bottomSum = GetPixelValue(hBottomLeft, width) + GetPixelValue(hBottomRight, width);
			double horizontalLimit = MathHelper.huv(width, MathHelper.huv(topSum, bottomSum));
			ValueOption vTopLeft = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.topLeft : null;
			ValueOption vTopRight = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.topRight : null;
			ValueOption vBottomLeft = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.bottomLeft : null;
			ValueOption vBottomRight = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.bottomRight : null;
			// Vertical radii pair up down each side instead: top-left with bottom-left against the
			// height, and top-right with bottom-right.
			double leftSum = GetPixelValue(vTopLeft, height) + GetPixelValue(vBottomLeft, height);
			double rightSum = GetPixelValue(vTopRight, height) + GetPixelValue(vBottomRight, height);
			double verticalLimit = MathHelper.huv(height, MathHelper.huv(leftSum, rightSum));
			// Each limit is turned into a fraction of its own dimension before the final huv with
			// the embedded constant, so the width and height results can be compared directly.
			return MathHelper.huv(EmbeddedArrays.GetDouble(1), MathHelper.huv(horizontalLimit / width, verticalLimit / height));
		}
		public static IPointData _createPtsFromBorderRadiusRect(double x, double y, double width, double height, IBorderRadius borderRadius, double pointCount)
		{
			// These guards copy the throw conditions in _ratioOfConvertPercentageToPixel, so
			// invalid input gives empty point lists here instead of an exception.
			if (borderRadius == null || width == EmbeddedArrays.GetDouble(0) || height == EmbeddedArrays.GetDouble(0))
			{
				return new PathData(new List<double>(), new List<double>());
			}
			if (StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.horizontalRadius) && StyleOptionMerger._isBorderRadiusValueOptionEmpty(borderRadius.verticalRadius))
			{
				return new PathData(new List<double>(), new List<double>());
			}
			double ratio = _ratioOfConvertPercentageToPixel(borderRadius, width, height);
			ValueOption hTopLeft = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.topLeft : null;
			ValueOption hTopRight = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.topRight : null;
			ValueOption hBottomLeft = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.bottomLeft : null;
			ValueOption hBottomRight = (borderRadius.horizontalRadius == null ? 0 : 1) != 0 ? borderRadius.horizontalRadius.bottomRight : null;
			ValueOption vTopLeft = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.topLeft : null;
			ValueOption vTopRight = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.topRight : null;
			ValueOption vBottomLeft = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.bottomLeft : null;
			ValueOption vBottomRight = (borderRadius.verticalRadius == null ? 0 : 1) != 0 ? borderRadius.verticalRadius.bottomRight : null;
			double topLeftX = _getCssPixelValueWithRatio(hTopLeft, width, ratio);
			double topLeftY = _getCssPixelValueWithRatio(vTopLeft, height, ratio);
			double topRightX = _getCssPixelValueWithRatio(hTopRight, width, ratio);
			double topRightY = _getCssPixelValueWithRatio(vTopRight, height, ratio);
			double bottomRightX = _getCssPixelValueWithRatio(hBottomRight, width, ratio);
			double bottomRightY = _getCssPixelValueWithRatio(vBottomRight, height, ratio);
			double bottomLeftX = _getCssPixelValueWithRatio(hBottomLeft, width, ratio);
			double bottomLeftY = _getCssPixelValueWithRatio(vBottomLeft, height, ratio);
			List<double> xPoints;
			List<double> yPoints;
			List<double> lerpSizes;
			List<ILerpable> xLerps;
			List<ILerpable> yLerps;
			yPoints = new List<double>();
			xPoints = new List<double>();
			// The eight weights alternate between two embedded values, one for each straight edge
			// and one for each corner, in the same order as the lerp lists below.
			lerpSizes = BezierMath._getAppropriateLerpSizes(pointCount, new List<double>(){EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(1), EmbeddedArrays.GetDouble(24)});
			// The segments go around the rectangle: top edge, top-right corner, right edge,
			// bottom-right, bottom edge from right to left, bottom-left, left edge upward, and
			// top-left. For example, with x 0, width 100, topLeftX 10 and topRightX 20, the top
			// edge runs in x from 10 to 80.
			xLerps = new List<ILerpable>(){new LerpRange(x + topLeftX, x + width - topRightX), new BezierCurveSegment(x + width - topRightX, x + width, x + width), new LerpRange(x + width, x + width), new BezierCurveSegment(x + width, x + width, x + width - bottomRightX), new LerpRange(x + width - bottomRightX, x + bottomLeftX), new BezierCurveSegment(x + bottomLeftX, x, x), new LerpRange(x, x), new BezierCurveSegment(x, x, x + topLeftX)};
			// Entry i here must describe the same segment as entry i of xLerps, and an edge that
			// keeps its x fixed moves in y; otherwise the x and y samples would not pair into
			// points.
			yLerps = new List<ILerpable>(){new LerpRange(y, y), new BezierCurveSegment(y, y, y + topRightY), new LerpRange(y + topRightY, y + height - bottomRightY), new BezierCurveSegment(y + height - bottomRightY, y + height, y + height), new LerpRange(y + height, y + height), new BezierCurveSegment(y + height, y + height, y + height - bottomLeftY), new LerpRange(y + height - bottomLeftY, y + topLeftY), new BezierCurveSegment(y + topLeftY, y, y)};
			// The loop bound comes from the embedded table and must not go past the eight entries
			// in lerpSizes, xLerps and yLerps.
			for (int index = EmbeddedArrays.GetInt(0); index < EmbeddedArrays.GetInt(31); index += EmbeddedArrays.GetInt(1))
			{
				// The x and y samples for a segment use the same count and so the same step, which
				// keeps xPoints and yPoints the same length.
				ArrayExtensions.Append<double>(xPoints, ArrayExtensions.toArray<double>(BezierMath._lerpBy(ArrayExtensions.Get<ILerpable>(xLerps, index), ArrayExtensions.Get<double>(lerpSizes, index))));
				ArrayExtensions.Append<double>(yPoints, ArrayExtensions.toArray<double>(BezierMath._lerpBy(ArrayExtensions.Get<ILerpable>(yLerps, index), ArrayExtensions.Get<double>(lerpSizes, index))));
			}
			return new PathData(xPoints, yPoints);
		}
		/// <summary>
		/// Gives a corner's pixel size with no ratio applied, and _ratioOfConvertPercentageToPixel
		/// uses it to measure how much each side's corners take up.
		/// </summary>
		static double GetPixelValue(ValueOption option, double size)
		{
			if ((option == null ? 0 : 1) == 0)
			{
				return EmbeddedArrays.GetDouble(0);
			}
			if ((int)option.Type == EmbeddedArrays.GetInt(2))
			{
				return (double)option.value * size;
			}
			return (double)option.value;
		}
	}
}
