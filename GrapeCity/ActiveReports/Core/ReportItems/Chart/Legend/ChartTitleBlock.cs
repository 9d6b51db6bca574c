/*
 * Models a text block used as the chart header or footer: a title expression, an optional height,
 * horizontal and vertical alignment, and separate block and text styles. The two preset methods
 * differ in the title they set, "Chart title" or empty, and in which padding argument gets double
 * the base value. Both set the chart default font on both styles and return this.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartTitleBlock
	{
		/// <summary>
		/// Pads with 2, 2, 4, 2, doubling the third SetPaddings argument, and applies the 8pt font
		/// to both the block style and the text style.
		/// </summary>
		public ChartTitleBlock SetHeaderDefault()
		{
			this.Title = "Chart title";
			StyleExtensions.SetPaddings(this.Style, ChartRegion.DefaultPadding, ChartRegion.DefaultPadding, ChartRegion.DefaultPadding * 2, ChartRegion.DefaultPadding);
			this.Style.FontSize = ChartRegion.DefaultFontSize;
			this.TextStyle.FontSize = ChartRegion.DefaultFontSize;
			return this;
		}


		/// <summary>
		/// Clears the title and pads with 2, 2, 2, 4, so here the fourth argument is doubled
		/// instead of the third.
		/// </summary>
		public ChartTitleBlock SetFooterDefault()
		{
			this.Title = string.Empty;
			StyleExtensions.SetPaddings(this.Style, ChartRegion.DefaultPadding, ChartRegion.DefaultPadding, ChartRegion.DefaultPadding, ChartRegion.DefaultPadding * 2);
			this.Style.FontSize = ChartRegion.DefaultFontSize;
			this.TextStyle.FontSize = ChartRegion.DefaultFontSize;
			return this;
		}

		/// <summary>
		/// Gives internal code read-only access to the same field that Title reads and writes.
		/// </summary>
		internal ExpressionInfo TitleExpression
		{
			get { return this.title; }
		}

		public ExpressionInfo Title
		{
			get { return this.title; }
			set { this.title = value; }
		}
		ExpressionInfo title = ExpressionInfo.EmptyString;

		public double? Height
		{
			get => height;
			set => height = value;
		}
		double? height;

		public HAlign HAlign
		{
			get { return this.hAlign; }
			set { this.hAlign = value; }
		}
		HAlign hAlign;

		public VAlign VAlign
		{
			get { return this.vAlign; }
			set { this.vAlign = value; }
		}
		/// <summary>
		/// Vertical alignment starts at Middle, while hAlign takes the enum's default value.
		/// </summary>
		VAlign vAlign = VAlign.Middle;

		public GrapeCity.ActiveReports.PageReportModel.Style TextStyle
		{
			get { return this.textStyle; }
			set { this.textStyle = value; }
		}
		GrapeCity.ActiveReports.PageReportModel.Style textStyle = new GrapeCity.ActiveReports.PageReportModel.Style();

		public GrapeCity.ActiveReports.PageReportModel.Style Style
		{
			get { return this.style; }
			set { this.style = value; }
		}
		GrapeCity.ActiveReports.PageReportModel.Style style = new GrapeCity.ActiveReports.PageReportModel.Style();
	}
}
