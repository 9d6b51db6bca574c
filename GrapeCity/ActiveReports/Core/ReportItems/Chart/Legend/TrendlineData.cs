/*
 * Holds a trendline's input as parallel lists, where entry i of Xs, Ys, points and index all
 * describe the same chart point.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.ArrayExt;
using GrapeCity.GenericExt.System;

using GrapeCity.DataVisualization.Chart;

using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class TrendlineData : IChartSeriesData
	{
		private System.Collections.Generic.List<System.Nullable<double>> xValues;
		private System.Collections.Generic.List<System.Nullable<double>> yValues;
		private System.Collections.Generic.List<IPointView> pointViews;
		private System.Collections.Generic.List<double> indices;

		public System.Collections.Generic.List<System.Nullable<double>> Xs
		{
			get
			{
				return this.xValues;
			}
			set
			{
				this.xValues = value;
			}
		}

		/// <summary>
		/// An entry can be null where a point has no y value, but the Xs entries filled by the
		/// extractor are never null or NaN.
		/// </summary>
		public System.Collections.Generic.List<System.Nullable<double>> Ys
		{
			get
			{
				return this.yValues;
			}
			set
			{
				this.yValues = value;
			}
		}

		public System.Collections.Generic.List<IPointView> points
		{
			get
			{
				return this.pointViews;
			}
			set
			{
				this.pointViews = value;
			}
		}

		/// <summary>
		/// Holds each point's position in the group's original point list, stored as double.
		/// Skipped points leave gaps, so values can jump, for example 0, 2.
		/// </summary>
		public System.Collections.Generic.List<double> index
		{
			get
			{
				return this.indices;
			}
			set
			{
				this.indices = value;
			}
		}
		public TrendlineData()
		{
		}
	}
}
