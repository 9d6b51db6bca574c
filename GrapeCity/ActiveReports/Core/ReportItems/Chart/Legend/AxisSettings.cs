/*
 * Models the settings of one chart axis: its line, label, grid, tick, text and title styles, its
 * range, unit and origin expressions, its scale, position and direction, and its size limits. Most
 * defaults come from field initializers. SetDefault then writes the chart-wide font size into
 * every style and padding into the title style. PlotSettings.SetDefault calls SetDefault for each
 * axis in its Axes collection. SetDefault changes whichever Style objects are assigned at the time
 * it runs, so a style assigned afterwards does not get these defaults.
 */
using System.Collections.ObjectModel;
using System.ComponentModel;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class AxisSettings
	{
		public AxisSettings()
		{
		}


		/// <summary>
		/// Writes ChartRegion.DefaultFontSize ("8pt") into each of the nine Style properties and
		/// returns this so calls can be chained. None of the styles may be null, because the
		/// setters accept null and the first assignment to a null style would throw.
		/// </summary>
		public AxisSettings SetDefault()
		{
			this.LineStyle.FontSize = ChartRegion.DefaultFontSize;
			this.LabelStyle.FontSize = ChartRegion.DefaultFontSize;
			this.MajorGridStyle.FontSize = ChartRegion.DefaultFontSize;
			this.MajorTickStyle.FontSize = ChartRegion.DefaultFontSize;
			this.MinorGridStyle.FontSize = ChartRegion.DefaultFontSize;
			this.MinorTickStyle.FontSize = ChartRegion.DefaultFontSize;
			this.Style.FontSize = ChartRegion.DefaultFontSize;
			this.TextStyle.FontSize = ChartRegion.DefaultFontSize;
			this.TitleStyle.FontSize = ChartRegion.DefaultFontSize;

			// Only the title style gets padding, using the single-value SetPaddings overload with
			// DefaultPadding (2).
			StyleExtensions.SetPaddings(this.TitleStyle, ChartRegion.DefaultPadding);
			return this;
		}

		/// <summary>
		/// Returns the same field as the Title getter, but gives internal code read-only access.
		/// </summary>
		internal ExpressionInfo TitleExpression
		{
			get { return this.title; }
		}

		public bool AxisLine
		{
			get { return this.axisLine; }
			set { this.axisLine = value; }
		}
		bool axisLine = true;

		/// <summary>
		/// The attribute declares the same empty default as the field initializer, so change both
		/// together or component-model serialization will treat a default value as changed.
		/// </summary>
		[DefaultValue(typeof(ExpressionInfo), "")]
		public ExpressionInfo Format
		{
			get { return this.format; }
			set { this.format = value; }
		}
		ExpressionInfo format = ExpressionInfo.EmptyString;

		public int LabelAngle
		{
			get { return this.labelAngle; }
			set { this.labelAngle = value; }
		}
		int labelAngle;

		public Style LabelStyle
		{
			get { return this.labelStyle; }
			set { this.labelStyle = value; }
		}
		Style labelStyle = new Style();

		public bool Labels
		{
			get { return this.labels; }
			set { this.labels = value; }
		}
		bool labels = true;

		public Style LineStyle
		{
			get { return this.lineStyle; }
			set { this.lineStyle = value; }
		}
		Style lineStyle = new Style();

		public double LogBase
		{
			get { return this.logBase; }
			set { this.logBase = value; }
		}
		/// <summary>
		/// Base used when the axis scale is logarithmic; it starts at 10.
		/// </summary>
		double logBase = 10;

		public bool MajorGrid
		{
			get { return this.majorGrid; }
			set { this.majorGrid = value; }
		}
		bool majorGrid;

		public Style MajorGridStyle
		{
			get { return this.majorGridStyle; }
			set { this.majorGridStyle = value; }
		}
		Style majorGridStyle = new Style();

		public ExpressionInfo MajorTickSize
		{
			get { return this.majorTickSize; }
			set { this.majorTickSize = value; }
		}
		/// <summary>
		/// The string converts implicitly to an ExpressionInfo, so the default major tick length is
		/// the text "4pt"; the minor tick default below is "2pt".
		/// </summary>
		ExpressionInfo majorTickSize = "4pt";

		public Style MajorTickStyle
		{
			get { return this.majorTickStyle; }
			set { this.majorTickStyle = value; }
		}
		Style majorTickStyle = new Style();

		public TickMark MajorTicks
		{
			get { return this.majorTicks; }
			set { this.majorTicks = value; }
		}
		TickMark majorTicks = TickMark.Outside;

		public ExpressionInfo MajorUnit
		{
			get { return this.majorUnit; }
			set { this.majorUnit = value; }
		}
		ExpressionInfo majorUnit = ExpressionInfo.EmptyString;

		public ExpressionInfo Max
		{
			get { return this.max; }
			set { this.max = value; }
		}
		/// <summary>
		/// Max, Min and Origin have no initializer and start as null, unlike the other expression
		/// fields, which start as ExpressionInfo.EmptyString; readers must handle the null case.
		/// </summary>
		ExpressionInfo max;

		public ExpressionInfo Min
		{
			get { return this.min; }
			set { this.min = value; }
		}
		ExpressionInfo min;

		public bool MinorGrid
		{
			get { return this.minorGrid; }
			set { this.minorGrid = value; }
		}
		bool minorGrid;

		public Style MinorGridStyle
		{
			get { return this.minorGridStyle; }
			set { this.minorGridStyle = value; }
		}
		Style minorGridStyle = new Style();

		public ExpressionInfo MinorTickSize
		{
			get { return this.minorTickSize; }
			set { this.minorTickSize = value; }
		}
		ExpressionInfo minorTickSize = "2pt";

		public Style MinorTickStyle
		{
			get { return this.minorTickStyle; }
			set { this.minorTickStyle = value; }
		}
		Style minorTickStyle = new Style();

		public TickMark MinorTicks
		{
			get { return this.minorTicks; }
			set { this.minorTicks = value; }
		}
		TickMark minorTicks = TickMark.Outside;

		public ExpressionInfo MinorUnit
		{
			get { return this.minorUnit; }
			set { this.minorUnit = value; }
		}
		ExpressionInfo minorUnit = ExpressionInfo.EmptyString;

		public ExpressionInfo Origin
		{
			get { return this.origin; }
			set { this.origin = value; }
		}
		ExpressionInfo origin;

		public AxisOverlappingLabels OverlappingLabels
		{
			get { return this.overlappingLabels; }
			set { this.overlappingLabels = value; }
		}
		AxisOverlappingLabels overlappingLabels;

		public Collection<string> Plots
		{
			get { return this.plots; }
			set { this.plots = value; }
		}
		/// <summary>
		/// The setter replaces the whole collection, so after an assignment this axis shares the
		/// caller's collection instance.
		/// </summary>
		Collection<string> plots = new Collection<string>();

		public AxisPosition Position
		{
			get { return this.position; }
			set { this.position = value; }
		}
		AxisPosition position = AxisPosition.Near;

		public bool Reversed
		{
			get { return this.reversed; }
			set { this.reversed = value; }
		}
		bool reversed;

		public ValueScaleType Scale
		{
			get { return this.scale; }
			set { this.scale = value; }
		}
		ValueScaleType scale;

		public Style Style
		{
			get { return this.style; }
			set { this.style = value; }
		}
		Style style = new Style();

		public Style TextStyle
		{
			get { return this.textStyle; }
			set { this.textStyle = value; }
		}
		Style textStyle = new Style();

		public ExpressionInfo Title
		{
			get { return this.title; }
			set { this.title = value; }
		}
		ExpressionInfo title = ExpressionInfo.EmptyString;

		public Style TitleStyle
		{
			get { return this.titleStyle; }
			set { this.titleStyle = value; }
		}
		Style titleStyle = new Style();

		public AxisType Type
		{
			get { return this.type; }
			set { this.type = value; }
		}
		AxisType type;

		public AxisDateMode DateMode
		{
			get { return this.dateMode; }
			set { this.dateMode = value; }
		}
		AxisDateMode dateMode;

		public double? MaxWidth
		{
			get => maxWidth;
			set => maxWidth = value;
		}
		/// <summary>
		/// The maximum sizes start at 1 while Width and Height start as null, meaning no explicit
		/// size has been set.
		/// </summary>
		double? maxWidth = 1;

		public double? Width
		{
			get => width;
			set => width = value;
		}
		double? width;

		public double? MaxHeight
		{
			get => maxHeight;
			set => maxHeight = value;
		}
		double? maxHeight = 1;

		public double? Height
		{
			get => height;
			set => height = value;
		}
		double? height;

		public ExpressionInfo LabelField
		{
			get => labelField;
			set => labelField = value;
		}
		ExpressionInfo labelField = ExpressionInfo.EmptyString;

		public int LabelRowCount
		{
			get { return labelRowCount; }
			set { labelRowCount = value; }
		}
		int labelRowCount = 1;

		/// <summary>
		/// Alias for LabelRowCount, so both properties share one field; for example, setting
		/// RowsCount to 3 makes LabelRowCount return 3.
		/// </summary>
		public int RowsCount
		{
			get { return LabelRowCount; }
			set { LabelRowCount = value; }
		}
	}
}
