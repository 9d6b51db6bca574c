/*
 * Provides scalar interpolation helpers for building outlines out of sampled points. _linear is
 * the base step, and the quadratic and cubic Bezier evaluators nest it. _getAppropriateLerpSizes
 * splits a point budget among segments in proportion to weights, and _lerpBy samples one ILerpable
 * segment at evenly spaced positions, with its step taken from GetStep.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class BezierMath
	{
		/// <summary>
		/// At t = 0 this gives start and at t = 1 it gives end; for example, start 2, end 10 and t
		/// 0.25 give 2 + 8 × 0.25 = 4.
		/// </summary>
		public static double _linear(double start, double end, double t)
		{
			return start + (end - start) * t;
		}
		/// <summary>
		/// Interpolates twice along the control values and then blends the two results, one level
		/// of the de Casteljau construction.
		/// </summary>
		public static double _quadBezier(double p0, double p1, double p2, double t)
		{
			return _linear(_linear(p0, p1, t), _linear(p1, p2, t), t);
		}
		/// <summary>
		/// Reduces the four cubic controls to three intermediate values and passes them to
		/// _quadBezier. For example, controls 0, 0, 1, 1 at t 0.5 give 0, 0.5, 1, then 0.25 and
		/// 0.75, then 0.5.
		/// </summary>
		public static double _cubicBezier(double p0, double p1, double p2, double p3, double t)
		{
			return _quadBezier(_linear(p0, p1, t), _linear(p1, p2, t), _linear(p2, p3, t), t);
		}
		public static List<double> _getAppropriateLerpSizes(double total, List<double> weights)
		{
			if (weights.Count <= EmbeddedArrays.GetInt(0))
			{
				return new List<double>();
			}
			// Each weight's share is its weight divided by this sum, so the shares follow the
			// weights' ratios whatever their scale.
			double weightSum = ArrayExtensions.reduce<double>(weights, (double sum, double value) => sum + value, EmbeddedArrays.GetDouble(0));
			List<double> shares = ArrayExtensions.Map<double, double>(weights, delegate (double weight)
			{
				return weight / weightSum;
			});
			List<double> sizes = new List<double>();
			foreach (double share in shares)
			{
				double[] item = new double[EmbeddedArrays.GetInt(1)];
				// MathHelper.floor rounds each share down. For example, weights 1 and 3 with total
				// 10 give shares 0.25 and 0.75, which become 2 and 7 and leave 1 of the total
				// still unassigned.
				item[EmbeddedArrays.GetInt(0)] = MathHelper.floor(new double?(share * total));
				ArrayExtensions.Append<double>(sizes, item);
			}
			double remainder = total - ArrayExtensions.reduce<double>(sizes, (double sum, double value) => sum + value, EmbeddedArrays.GetDouble(0));
			int count = sizes.Count;
			// Each pass adds the embedded increment to one entry and takes the same amount off the
			// remainder, so the entries plus the remainder always equal total. MathHelper.random
			// picks the entry, so two calls with the same input can return different splits, and
			// one entry can be picked more than once.
			for (; remainder > EmbeddedArrays.GetDouble(0); remainder -= EmbeddedArrays.GetDouble(1))
			{
				double index = MathHelper.floor(new double?(MathHelper.random() * count));
				ArrayExtensions.Set<double>(sizes, index, ArrayExtensions.Get<double>(sizes, index) + EmbeddedArrays.GetDouble(1));
			}
			return sizes;
		}
		public static List<double> _lerpBy(ILerpable lerpable, double count)
		{
			// GetStep sets the spacing between sample positions from the requested count.
			double step = GetStep(count);
			List<double> values = new List<double>();
			double position = EmbeddedArrays.GetDouble(0);
			// The do-while always takes at least one sample, even when the step is larger than the
			// whole range.
			do
			{
				double[] item = new double[EmbeddedArrays.GetInt(1)];
				item[EmbeddedArrays.GetInt(0)] = lerpable.Lerp(position);
				ArrayExtensions.Append<double>(values, item);
				position += step;
			}
			while (position <= EmbeddedArrays.GetDouble(1));
			// Summing steps in floating point can push the last position just past the end bound.
			// This check then appends the sample at the end position, so the closing point of the
			// segment is still included.
			if (values.Count < count)
			{
				double[] last = new double[EmbeddedArrays.GetInt(1)];
				last[EmbeddedArrays.GetInt(0)] = lerpable.Lerp(EmbeddedArrays.GetDouble(1));
				ArrayExtensions.Append<double>(values, last);
			}
			return values;
		}
		/// <summary>
		/// Counts below the embedded threshold use the embedded value as the step; larger counts
		/// divide that value by count minus the same value.
		/// </summary>
		static double GetStep(double count)
		{
			if (count < EmbeddedArrays.GetDouble(26))
			{
				return EmbeddedArrays.GetDouble(1);
			}
			return EmbeddedArrays.GetDouble(1) / (count - EmbeddedArrays.GetDouble(1));
		}
	}
}
