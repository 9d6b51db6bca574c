/*
 * Holds fixed numbers and strings for the chart legend code as compile-time constants, so each use
 * is copied into the calling code and the class itself keeps no state.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartConstants
	{
		public const double Precision = 0.01;

		public const double LabelPadding = 2.0;

		public const double TooltipThreshold = 15.0;

		/// <summary>
		/// A six-digit hex color string for black, the same value TextLabelShape writes as a
		/// literal when it builds its base text style.
		/// </summary>
		public const string BarLineStroke = "#000000";

		public const double MiterSize = 4.0;

		public const double MajorTick = 4.0;

		public const double MinorTick = 2.0;

		public const double LogBase = 10.0;

		public const double AxisOrigin = 0.0;

		public const double BarWidth = 0.7;

		public const double TextOffset = 0.0;

		public const double ViewSize = 1.0;

		public const double AnimationStay = 200.0;

		public const double SymbolValue = 15.0;

		public const double NeedleEndOffset = 10.0;

		public const double AnimationDuration = 200.0;

		public const double AnimationStartDelay = 0.0;

		public const double AnimationEndDelay = 0.0;

		public const double Padding = 0.0;

		public const double Margin = 0.0;

		public const double StrokeWidth = 0.0;

		public const string DataPointTextScope = "DataPoint";

		public const string ClusterTextScope = "Cluster";

		/// <summary>
		/// The zoom pair sits on either side of 1.0, so zooming in and then out does not return
		/// exactly to the start: 1.1 × 0.9 = 0.99.
		/// </summary>
		public const double ZoomInAcceleratedSpeed = 1.1;

		public const double ZoomOutAcceleratedSpeed = 0.9;

		public const double AxisMaxWidthOrHeight = 0.75;

		public const double AxisSetValueMaxWidthOrHeight = 0.5;

		/// <summary>
		/// The minor tick limit is twice the major one, 2000 against 1000.
		/// </summary>
		public const double MaxMajorTickCount = 1000.0;

		public const double MaxMinorTickCount = 2000.0;

		/// <summary>
		/// These give a lower value of 1 and an upper value of 1000 for font weight.
		/// </summary>
		public const double _MinFontWeight = 1.0;

		public const double _MaxFontWeight = 1000.0;
	}
}
