/*
 * Chart defines a chart data region made of plots, a plot area with axes, a header, a footer and a
 * palette, each created with defaults when the object is built. GetExpressions walks this tree and
 * flattens the expressions it finds into one array without nulls. It visits each plot's legend
 * fields, series values and styles, groupings and sortings, then each axis, then the header,
 * footer and plot-area styles, and adds localized title variants looked up by string keys. The
 * PageBreak property converts between the PageBreakAtStart and PageBreakAtEnd flags and a single
 * BreakLocation value.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Linq;
using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.PageReportModel.Validation;
using System.Security.Permissions;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;
using ExpressionInfo = GrapeCity.Enterprise.Data.Expressions.ExpressionInfo;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Defines a chart that displays data using several chart types.
    /// </summary>
    [System.ComponentModel.DisplayName("Chart")]
    [System.ComponentModel.ToolboxItem(false)]
    public class Chart : DataRegion
    {
        /// <summary>
        /// The footer of the chart.
        /// </summary>
        public HeaderFooter Footer { get; set; } = new HeaderFooter();

        /// <summary>
        /// The header of the chart.
        /// </summary>
        public HeaderFooter Header { get; set; } = new HeaderFooter { Title = "Chart Title" };

        /// <summary>
        /// The palette for associating colors with different series or points in the chart.
        /// </summary>
        public ChartPalette Palette { get; set; } = ChartPalette.Office;

        /// <summary>
        /// CustomPalette collection defines color used by plots in chart when ChartPalette.Custom is selected
        /// </summary>
        public IList<ExpressionInfo> CustomPalette { get; private set; } = new List<ExpressionInfo>();

        /// <summary>
        /// The plot area of the chart.
        /// </summary>
        public PlotArea PlotArea { get; set; } = new PlotArea();

        /// <summary>
        /// A collection of plots in the chart.
        /// </summary>
        public Collection<Plot> Plots { get; } = new Collection<Plot>();
        /// <summary>
        /// Lable in the client platform that can be used by accessible tools to convey its purpose to the user.
        /// </summary>
        public ExpressionInfo AccessibleDescription { get; set; } = ExpressionInfo.EmptyString;

        /// <summary>
        /// Initializes a new instance of the <see cref="Chart"/> class.
        /// </summary>
        public Chart()
        {
        }

        /// <summary>
        /// See <see cref="ReportItem.ChildScopes"/>.
        /// </summary>
        public override IEnumerable ChildScopes => new IScopeDefinition[0];

        /// <summary>
        /// See <see cref="ReportItem.ReportItemsInScope"/>.
        /// </summary>
        public override IEnumerable ReportItemsInScope => new ReportItem[0];

        /// <summary>
        /// Returns expressions contained in the report item.
        /// </summary>
        public override ExpressionInfo[] GetExpressions()
        {
            // Starts with the base class's expressions, so the chart-specific ones are appended
            // after them.
            var expressions = new List<ExpressionInfo>();
            expressions.AddRange(base.GetExpressions());
            foreach (var p in Plots)
            {
                // A legend's field and localized titles are collected only for legend types the
                // plot reports as supported. The lookup key is built from the plot name, so a plot
                // named Plot1 looks up "Plot1.Color.Title".
                if (p.SupportedLegends.Contains(LegendType.Color))
                {
                    expressions.Add(p.ColorSeries.Field);
                    // Each localized string found under the key is turned into an expression
                    // through ExpressionInfo.FromString before being added.
                    expressions.AddRange(RomUtils.GetAllLocalizedValues<ExpressionInfo>(this, p.Name + ".Color.Title", ExpressionInfo.FromString));
                }
                // The size legend follows the same pattern, with the key "<plot name>.Size.Title".
                if (p.SupportedLegends.Contains(LegendType.Size))
                {
                    expressions.Add(p.SizeSeries.Field);
                    expressions.AddRange(RomUtils.GetAllLocalizedValues<ExpressionInfo>(this, p.Name + ".Size.Title", ExpressionInfo.FromString));
                }
                if (p.SupportedLegends.Contains(LegendType.Shape))
                {
                    expressions.Add(p.ShapeSeries.Field);
                    expressions.AddRange(RomUtils.GetAllLocalizedValues<ExpressionInfo>(this, p.Name + ".Shape.Title", ExpressionInfo.FromString));
                }
                // For each series this adds every value expression, the series, marker and label
                // styles, and the three connecting-line expressions of the label.
                foreach (var ds in p.DataSeries)
                {
                    expressions.AddRange(ds.Values.Select(value => value.Value));
                    ExtractExpressionForStyle(ds.Style, expressions);
                    ExtractExpressionForStyle(ds.Marker.Style, expressions);
                    ExtractExpressionForStyle(ds.Label.Style, expressions);
                    expressions.Add(ds.Label.ConnectingLineStyle.Color);
                    expressions.Add(ds.Label.ConnectingLineStyle.Width);
                    expressions.Add(ds.Label.ConnectingLineStyle.Style);
                }
                // The bar line style belongs to the plot's config, so its three expressions are
                // added once per plot rather than once per series.
                expressions.Add(p.Config.BarLineStyle.Color);
                expressions.Add(p.Config.BarLineStyle.Width);
                expressions.Add(p.Config.BarLineStyle.Style);

                // Group and sort expressions of both category and series groupings are flattened
                // here; a plot with no groupings adds nothing.
                expressions.AddRange(p.CategoryGroupings.SelectMany(grouping => grouping.Grouping.GroupExpressions));
                expressions.AddRange(p.CategoryGroupings.SelectMany(grouping => grouping.Sorting.Select(sortBy => sortBy.SortExpression)));
                expressions.AddRange(p.SeriesGroupings.SelectMany(grouping => grouping.Grouping.GroupExpressions));
                expressions.AddRange(p.SeriesGroupings.SelectMany(grouping => grouping.Sorting.Select(sortBy => sortBy.SortExpression)));
            }

            // An index loop is used because the localization key includes the axis position. The
            // first axis looks up "Axis0.Title", so reordering axes changes which localized title
            // each axis receives.
            for (int i = 0; i < this.PlotArea.Axes.Count; i++)
            {
                Axis axis = this.PlotArea.Axes[i];
                expressions.AddRange(RomUtils.GetAllLocalizedValues<ExpressionInfo>(this, "Axis" + i + ".Title", ExpressionInfo.FromString));
                expressions.Add(axis.Format);
                expressions.Add(axis.MajorUnit);
                expressions.Add(axis.MinorUnit);
                expressions.Add(axis.Min);
                expressions.Add(axis.Max);
                expressions.Add(axis.Title);
                ExtractExpressionForStyle(axis.LabelStyle, expressions);
                ExtractExpressionForStyle(axis.LineStyle, expressions);
                ExtractExpressionForStyle(axis.MajorGridStyle, expressions);
                ExtractExpressionForStyle(axis.MinorGridStyle, expressions);
                ExtractExpressionForStyle(axis.MajorTickStyle, expressions);
                ExtractExpressionForStyle(axis.MinorTickStyle, expressions);
                ExtractExpressionForStyle(axis.TitleStyle, expressions);
            }

            // Header and footer titles are added both directly and as their localized variants,
            // under the "Header.Title" and "Footer.Title" keys.
            expressions.Add(Header.Title);
            expressions.AddRange(RomUtils.GetAllLocalizedValues<ExpressionInfo>(this, "Header.Title", ExpressionInfo.FromString));
            expressions.Add(Footer.Title);
            expressions.AddRange(RomUtils.GetAllLocalizedValues<ExpressionInfo>(this, "Footer.Title", ExpressionInfo.FromString));
            ExtractExpressionForStyle(Header.Style, expressions);
            ExtractExpressionForStyle(Footer.Style, expressions);
            ExtractExpressionForStyle(PlotArea.Style, expressions);

            // Casting to object makes this a reference null check that bypasses any equality
            // operator ExpressionInfo may overload. Null entries collected above are dropped, so
            // callers receive only real expressions.
            return expressions.Where(expression => (object)expression != null).ToArray();
        }

        /// <summary>
        /// The style is dereferenced directly, so every caller must pass a non-null style.
        /// </summary>
        private void ExtractExpressionForStyle(Style style, List<ExpressionInfo> expressions)
        {
            expressions.AddRange(style.GetExpressions());
        }

        /// <summary>
        /// Gets or sets the page breaks for this report item at the start and end of this
        /// item and the cover page. Valid values are <see cref="GrapeCity.ActiveReports.PageReportModel.BreakLocation.None" />,
        /// <see cref="GrapeCity.ActiveReports.PageReportModel.BreakLocation.Start" />, 
        /// <see cref="GrapeCity.ActiveReports.PageReportModel.BreakLocation.End" />, and 
        /// <see cref="GrapeCity.ActiveReports.PageReportModel.BreakLocation.StartAndEnd" />.
        /// Returns <see cref="BreakLocation"/> flags.
        /// </summary>
        public BreakLocation PageBreak
        {
            get
            {
                // Each combination of the two flags maps to exactly one BreakLocation; for
                // example, start true and end false returns Start.
                if (PageBreakAtStart && PageBreakAtEnd)
                {
                    return BreakLocation.StartAndEnd;
                }
                if (PageBreakAtStart && !PageBreakAtEnd)
                {
                    return BreakLocation.Start;
                }
                // This is reached only when at least one flag is false. Start false with end true
                // gives End, and both false falls through to None.
                if (!PageBreakAtStart && PageBreakAtEnd) 
                {
                    return BreakLocation.End;
                }
                else
                {
                    return BreakLocation.None;
                }
            }
            // Because the setter is internal, only this assembly can set both flags at once
            // through this property.
            internal set
            {
                switch (value)
                {
                    case BreakLocation.StartAndEnd:
                        PageBreakAtStart = true;
                        PageBreakAtEnd = true;
                        break;
                    case BreakLocation.Start:
                        PageBreakAtStart = true;
                        PageBreakAtEnd = false;
                        break;
                    case BreakLocation.End:
                        PageBreakAtStart = false;
                        PageBreakAtEnd = true;
                        break;
                    // None and any value not named above clear both flags, so the getter then
                    // reports None.
                    default:
                        PageBreakAtStart = false;
                        PageBreakAtEnd = false;
                        break;
                }
            }
        }
    }
}
