using System;
using System.Collections.ObjectModel;
using GrapeCity.ActiveReports.PageReportModel.Validation;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
	/// <summary>
	/// Represents the newly defined plot settings, which are applied to a title,
	/// plot area, axes, and series.
	/// </summary>
	/// <remarks>
	/// <para>
	/// A plot is a platform on which a chart is drawn. Although a chart always comprises a plot,
	/// you can change and set a new plot style using the PlotConfig class.
	/// </para>
	/// </remarks>
	public class PlotConfig
	{
		private double _innerRadius;

		private double _offset;

		public Line BarLineStyle { get; set; } = new Line
		{
			Style = "Solid",
			Width = "1pt",
			Color = "Black"
		};

		public OverlappingLabels OverlappingLabels { get; set; }

		public bool BarLines { get; set; }

		public ClippingMode ClippingMode { get; set; }

		public double Offset
		{
			get
			{
				return _offset;
			}
			set
			{
				// Validated before rounding, so any value in [0, 1] passes; 0.456 is stored as
				// 0.46.
				ValidationUtils.ValidateDouble(value, 0.0, 1.0);
				_offset = Math.Round(value, 2);
			}
		}

		/// <summary>
		/// Funnel and pyramid widths default to 0.55 of the available space, with the neck at full
		/// height.
		/// </summary>
		public BarSettings Bar { get; set; } = new BarSettings
		{
			BottomWidth = 0.55,
			NeckHeight = 1.0,
			Overlap = 0.0,
			TopWidth = 0.55,
			Width = 0.55
		};

		public Arrangement SeriesArrangement { get; set; }

		public int StartAngle { get; set; }

		public double InnerRadius
		{
			get
			{
				return _innerRadius;
			}
			set
			{
				// Rounded before validation, so 0.994 becomes 0.99 and is accepted, while 0.995
				// becomes 1.0 and is rejected.
				double num = Math.Round(value, 2);
				ValidationUtils.ValidateDouble(num, 0.0, 0.99);
				_innerRadius = num;
			}
		}

		public ShowNulls ShowNulls { get; set; } = ShowNulls.Gaps;


		/// <summary>
		/// A full circle of 360 degrees by default; used together with StartAngle.
		/// </summary>
		public int Sweep { get; set; } = 360;

		public bool SwapAxes { get; set; }

		public LineAspect LineAspect { get; set; }

		public Collection<Overlay> Overlays { get; } = new Collection<Overlay>();

		public Collection<Pointer> Pointers { get; } = new Collection<Pointer>();

		public AxisMode AxisMode { get; set; } = AxisMode.Cartesian;


		public Collection<CustomLabel> CustomLabels { get; } = new Collection<CustomLabel>();
	}
}
