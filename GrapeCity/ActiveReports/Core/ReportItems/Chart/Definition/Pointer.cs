/*
 * Defines a chart pointer: a style whose background starts black, an end expression that starts
 * empty, and needle and needle-pin widths starting at zero.
 */
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
	public class Pointer
	{
		public Style Style
		{
			get;
			set;
		} = new Style
		{
			BackgroundColor = "Black"
		};

		public ExpressionInfo End
		{
			get;
			set;
		} = ExpressionInfo.EmptyString;

		public Length NeedleWidth
		{
			get;
			set;
		} = Length.Zero;

		public Length NeedlePinWidth
		{
			get;
			set;
		} = Length.Zero;
	}
}
