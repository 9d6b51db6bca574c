/*
 * Defines the chart data region: header and footer title blocks, legend, plot area, palette, bar
 * shape settings and a collection of series. DefaultFontSize and DefaultPadding are the shared
 * constants that every SetDefault in these classes uses. SetDefault resets the region's own
 * background and borders from Style.DefaultStyle. It then cascades to the plot area, header,
 * footer, legend and each series. The region reports no child scopes and no report items in scope.
 */
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;
using ReportItem = GrapeCity.ActiveReports.PageReportModel.ReportItem;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Keeps the type out of the designer toolbox.
	/// </summary>
	[ToolboxItem(false)]
	internal class ChartRegion : DataRegion
	{
		/// <summary>
		/// Every SetDefault in these classes assigns this one static field as its font size.
		/// </summary>
		public static readonly ExpressionInfo DefaultFontSize = ExpressionInfo.FromString("8pt");

		/// <summary>
		/// Base padding. The header doubles it in one position, so it gets 2, 2, 4, 2.
		/// </summary>
		public static readonly int DefaultPadding = 2;

		/// <summary>
		/// The field initializers have already created title blocks; the constructor body runs
		/// after them and replaces both with the instances returned by the factory methods.
		/// </summary>
		public ChartRegion()
		{
			Header = CreateHeader();
			Footer = CreateFooter();
		}

		public ChartTitleBlock CreateHeader()
		{
			return new ChartTitleBlock();
		}

		public ChartTitleBlock CreateFooter()
		{
			return new ChartTitleBlock();
		}

		/// <summary>
		/// The type argument is ignored, so both overloads return a new LegendOptions2 with no
		/// defaults applied.
		/// </summary>
		public LegendOptions2 CreateLegend(string type)
		{
			return new LegendOptions2();
		}

		public LegendOptions2 CreateLegend()
		{
			return new LegendOptions2();
		}

		/// <summary>
		/// The returned axis has only its field-initializer defaults; it is reached by the
		/// SetDefault cascade only after it is added to PlotArea.Axes.
		/// </summary>
		public AxisSettings CreateAxis()
		{
			return new AxisSettings();
		}


		/// <summary>
		/// Copies the default background and each border side's color, style and width one at a
		/// time, sets the font size, and then resets every child part. PlotArea, Header, Footer and
		/// Legend must be non-null because their setters accept null.
		/// </summary>
		public ChartRegion SetDefault()
		{
			Style.BackgroundColor = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BackgroundColor;
			Style.BorderColor.Default = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderColor.Default;
			Style.BorderColor.Left = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderColor.Left;
			Style.BorderColor.Right = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderColor.Right;
			Style.BorderColor.Top = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderColor.Top;
			Style.BorderColor.Bottom = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderColor.Bottom;
			Style.BorderStyle.Default = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderStyle.Default;
			Style.BorderStyle.Left = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderStyle.Left;
			Style.BorderStyle.Right = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderStyle.Right;
			Style.BorderStyle.Top = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderStyle.Top;
			Style.BorderStyle.Bottom = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderStyle.Bottom;
			Style.BorderWidth.Default = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderWidth.Default;
			Style.BorderWidth.Left = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderWidth.Left;
			Style.BorderWidth.Right = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderWidth.Right;
			Style.BorderWidth.Top = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderWidth.Top;
			Style.BorderWidth.Bottom = GrapeCity.ActiveReports.PageReportModel.Style.DefaultStyle.BorderWidth.Bottom;
			Style.FontSize = DefaultFontSize;

			PlotArea.SetDefault();
			Header.SetHeaderDefault();
			Footer.SetFooterDefault();
			Legend.SetDefault();
			// Plots is getter-only and initialized, so this only iterates; an empty collection
			// does nothing.
			Plots?.ForEach(f => f.SetDefault());
			return this;
		}

		public BarShapeSettings Bar
		{
			get { return this.bar; }
			set { this.bar = value; }
		}
		BarShapeSettings bar = new BarShapeSettings();

		public bool DisplayTypeSelector
		{
			get { return this.displayTypeSelector; }
			set { this.displayTypeSelector = value; }
		}
		bool displayTypeSelector;

		public ChartTitleBlock Footer
		{
			get { return this.footer; }
			set { this.footer = value; }
		}
		ChartTitleBlock footer = new ChartTitleBlock();

		public ChartTitleBlock Header
		{
			get { return this.header; }
			set { this.header = value; }
		}
		ChartTitleBlock header = new ChartTitleBlock();

		public LegendLayout5 Legend
		{
			get { return this.legend; }
			set { this.legend = value; }
		}
		LegendLayout5 legend = new LegendLayout5();

		public ChartPalette Palette
		{
			get { return this.palette; }
			set { this.palette = value; }
		}
		ChartPalette palette = ChartPalette.Office;

		/// <summary>
		/// Callers can add and remove colors, but only this class can replace the list itself.
		/// </summary>
		public IList<ExpressionInfo> CustomPalette { get; private set; } = new List<ExpressionInfo>();

		public PlotSettings PlotArea
		{
			get { return this.plotArea; }
			set { this.plotArea = value; }
		}
		PlotSettings plotArea = new PlotSettings();

		public Collection<ChartSeries5> Plots { get; } = new Collection<ChartSeries5>();

		/// <summary>
		/// Allocates a new empty array on each call, so the chart exposes no nested scopes or
		/// report items.
		/// </summary>
		public override IEnumerable ChildScopes
		{
			get
			{
				return new IScopeDefinition[0];
			}
		}

		public override IEnumerable ReportItemsInScope
		{
			get
			{
				return new ReportItem[0];
			}
		}

		public ExpressionInfo AccessibleDescription
		{
			get { return accessibleDescription; }
			set
			{
				accessibleDescription = value;
			}
		}
		private ExpressionInfo accessibleDescription = ExpressionInfo.EmptyString;
	}
}
