/*
 * Defines a chart custom label: its style, X and Y offsets that start at zero, and a text
 * expression that starts empty.
 */
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
	public class CustomLabel
	{
		public Style Style
		{
			get;
			set;
		} = new Style();

		public Length OffsetX
		{
			get;
			set;
		} = Length.Zero;

		public Length OffsetY
		{
			get;
			set;
		} = Length.Zero;

		public ExpressionInfo Text
		{
			get;
			set;
		} = ExpressionInfo.EmptyString;
	}
}
