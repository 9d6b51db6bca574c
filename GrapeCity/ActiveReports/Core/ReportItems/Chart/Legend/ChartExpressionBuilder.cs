/*
 * Gathers every expression a chart definition references and shapes the chart into a data-engine
 * List that carries those expressions and one Tablix region per plot. Build pulls fields from
 * chart-level, axis, legend-series, data-series, overlay, pointer and caption settings, then
 * removes duplicates with Uniq. Each plot's data series and legend series become Tablix rows, and
 * the plot's category and series members become the Tablix row and column members. XY plots that
 * have series groupings are wrapped in an outer parent Tablix. The Concat and SafeSelectMany
 * helpers let missing parts of the definition drop out of the result instead of adding null
 * entries.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.Enterprise.Data.DataEngine.Def;
using GrapeCity.Enterprise.Data.Expressions;
using System.Collections.Generic;
using System.Linq;
using System;
using static GrapeCity.ActiveReports.ReportsCore.DataBuilder.ReportBuilder;
using ChartDef = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal static class ChartExpressionBuilder
    {
        #region 主功能

        /// <summary>
        /// Builds the field list first and the regions second, then returns a List built from both.
        /// It also passes on the chart's filters, an empty grouping and an empty sort.
        /// </summary>
        public static List Build(ReportsCore.DataBuilder.ReportBuilder.Context context, ChartDef chart)
        {
            // Header and Footer go through SafeSelectMany, so a missing one yields null, and
            // Concat skips it. The final Uniq merges expressions that appear in several places,
            // such as the same field used in two axis styles.
            var fields = Concat(chart.Fields(context),
                                chart.NoRows.Fields(),
                                chart.AccessibleDescription.Fields(),
                                chart.CustomPalette.SelectMany(p => p.Fields()),
                                chart.Header.SafeSelectMany(p => Concat(p.Style.Fields(), p.Title.Fields())),
                                chart.Footer.SafeSelectMany(p => Concat(p.Style.Fields(), p.Title.Fields())),
                                chart.PlotArea.Style.Fields(),
                                chart.PlotArea.Axes.SelectMany(p => Concat(p.Format.Fields(),
                                                                           p.LabelStyle.Fields(),
                                                                           p.LineStyle.Fields(),
                                                                           p.MajorGridStyle.Fields(),
                                                                           p.MinorGridStyle.Fields(),
                                                                           p.MajorTickSize.Fields(),
                                                                           p.MinorTickSize.Fields(),
                                                                           p.MajorTickStyle.Fields(),
                                                                           p.MinorTickStyle.Fields(),
                                                                           p.Title.Fields(),
                                                                           p.TitleStyle.Fields(),
                                                                           p.Min.Fields(),
                                                                           p.Max.Fields(),
                                                                           p.MinorUnit.Fields(),
                                                                           p.MajorUnit.Fields(),
                                                                           p.Origin.Fields())),
                                chart.Plots.SelectMany(p => Concat(p.ColorSeries.Style.Fields(),
                                                                   p.ColorSeries.TextStyle.Fields(),
                                                                   p.ColorSeries.TitleStyle.Fields(),
                                                                   p.ColorSeries.Title.Fields())),
                                chart.Plots.SelectMany(p => Concat(p.ShapeSeries.Style.Fields(),
                                                                   p.ShapeSeries.TextStyle.Fields(),
                                                                   p.ShapeSeries.TitleStyle.Fields(),
                                                                   p.ShapeSeries.Title.Fields())),
                                chart.Plots.SelectMany(p => Concat(p.SizeSeries.Style.Fields(),
                                                                   p.SizeSeries.TextStyle.Fields(),
                                                                   p.SizeSeries.TitleStyle.Fields(),
                                                                   p.SizeSeries.Title.Fields())),
                                chart.Plots.SelectMany(p => p.DataSeries.SelectMany(d => d.Style.Fields()).Uniq()),
                                chart.Plots.SelectMany(p => p.Config.Overlays.SelectMany(d => d.Style.Fields())),
                                chart.Plots.SelectMany(p => Concat(p.Config.BarLineStyle.Width.Fields(),
                                                                   p.Config.BarLineStyle.Color.Fields(),
                                                                   p.Config.BarLineStyle.Style.Fields())))
                         .Uniq();

            // Only overlays of type ReferenceLine supply a Value here, while legend labels on the
            // next line come from every overlay. Uniq runs once per plot, so duplicates across
            // plots can remain until the merge below.
            var referenceLines = chart.Plots.SelectMany(p => Concat(p.Config.Overlays.Where(d => d.Type == OverlayType.ReferenceLine).Select(d => d.Value)).Uniq());
            var legendLabels = chart.Plots.SelectMany(p => Concat(p.Config.Overlays.Select(d => d.LegendLabel)).Uniq());
            var pointersAndLabels = chart.Plots.SelectMany(p => Concat(p.Config.Pointers.Select(d => d.End), p.Config.CustomLabels.Select(d => d.Text)).Uniq());
            // A caption counts only when it is non-empty and ExpressionInfo.FromString reports it
            // as an expression, so plain caption text adds no field. Each caption that passes is
            // parsed a second time to produce the value that is kept.
            var captions = chart.Plots.SelectMany(p => p.DataSeries.SelectMany(d => d.Values)
                                                                   .Where(d => !string.IsNullOrEmpty((string)d.Caption) && ExpressionInfo.FromString((string)d.Caption).IsExpression)
                                                                   .Select(d => ExpressionInfo.FromString((string)d.Caption)))
                                      .Uniq();

            // A second Uniq is needed here because the per-plot lists above can repeat the same
            // expression for different plots or repeat one already collected in fields.
            fields = fields.Concat(captions)
                           .Concat(pointersAndLabels)
                           .Concat(referenceLines)
                           .Concat(legendLabels)
                           .Uniq();

            // Treat ChartMember fields as Data Region

            {
                // Gets one entry per plot, in plot order, either the plot's own Tablix or its
                // parent wrapper.
                var regions = new List<Region>();

                foreach (var plot in chart.Plots)
                {
                    // Gives one row per data series, or a single placeholder row with null fields
                    // when the plot has no data series.
                    List<TablixRow> rows = BuildChartMemberRow(plot.DataSeries);

                    {
                        // Adds the color legend row once for each data series. With 3 data series
                        // and a non-empty color series this appends 3 identical rows. With an
                        // empty color series the call returns null and nothing is added.
                        var colorRows = new List<TablixRow>();

                        for (int i = 0; i < plot.DataSeries.Count; i++)
                        {
                            var legend = BuildChartMemberRow(plot.ColorSeries);

                            if (legend != null)
                            {
                                colorRows.AddRange(legend);
                            }
                        }

                        rows.AddRange(colorRows);
                    }

                    {
                        // Repeats the color-legend pattern for the size legend: one row per data
                        // series, none when the size series is empty.
                        var sizeRows = new List<TablixRow>();

                        for (int i = 0; i < plot.DataSeries.Count; i++)
                        {
                            var legend = BuildChartMemberRow(plot.SizeSeries);

                            if (legend != null)
                            {
                                sizeRows.AddRange(legend);
                            }
                        }

                        rows.AddRange(sizeRows);
                    }

                    {
                        // Repeats the same pattern for the shape legend. The rows always end in
                        // the order data, color, size, shape.
                        var shapeRows = new List<TablixRow>();

                        for (int i = 0; i < plot.DataSeries.Count; i++)
                        {
                            var legend = BuildChartMemberRow(plot.ShapeSeries);

                            if (legend != null)
                            {
                                shapeRows.AddRange(legend);
                            }
                        }

                        rows.AddRange(shapeRows);
                    }

                    // Non-XY plots use the plain definition snapshot, and its category and series
                    // members map directly to Tablix rows and columns.
                    if (!plot.IsXYType())
                    {
                        var snapshot = plot.MakeDefinition();

                        var sibling = new Tablix(name: plot.Name,
                                                 filters: null,
                                                 rowMembers: BuildChartMembers(snapshot.CategoryMembers),
                                                 columnMembers: BuildChartMembers(snapshot.SeriesMembers),
                                                 content: null,
                                                 rows: rows);


                        regions.Add(sibling);
                    }
                    else
                    {
                        // XY plots first build the inner Tablix from the no-groups snapshot.
                        // Series groupings, when present, are handled by the outer Tablix below.
                        var snapshot = plot.MakeDefinitionForXYNoGroups();

                        var sibling = new Tablix(name: plot.Name,
                                                 filters: null,
                                                 rowMembers: BuildChartMembers(snapshot.CategoryMembers),
                                                 columnMembers: BuildChartMembers(snapshot.SeriesMembers),
                                                 content: null,
                                                 rows: rows);

                        // With groupings, the inner Tablix becomes the only region of a single row
                        // inside a parent Tablix built from the grouped snapshot. For a plot named
                        // Plot1, the parent is named ParentPlot1, and only the parent is added to
                        // regions.
                        if (plot.SeriesGroupings.Count > 0)
                        {
                            TablixRow row = new TablixRow(new[] { new Content(null, new List<Region> { sibling }) });
                            var parentSnapshot = plot.MakeDefinitionForXYGrouped();

                            var Parent = new Tablix(name: "Parent" + plot.Name,
                                                    filters: null,
                                                    rowMembers: BuildChartMembers(parentSnapshot.CategoryMembers),
                                                    columnMembers: BuildChartMembers(parentSnapshot.SeriesMembers),
                                                    content: null,
                                                    rows: new List<TablixRow> { row });

                            regions.Add(Parent);
                        }
                        else
                            regions.Add(sibling);

                    }

                }

                // Fields and per-plot regions go into one Content. Grouping and sorting come from
                // new, empty PageReportModel collections, and the List has no footer and no page
                // break.
                return new List(name: chart.Name,
                                content: new Content(fields: fields,
                                                     regions: regions),
                                filters: chart.Filters.Filters(),
                                group: new GrapeCity.ActiveReports.PageReportModel.Grouping().Group(),
                                sort: new GrapeCity.ActiveReports.PageReportModel.SortByCollection().Sort(),
                                footer: null,
                                pageBreak: false);
            }
        }


        /// <summary>
        /// Maps chart members recursively to TablixMembers, and a null member sequence yields an
        /// empty result. Each member's content joins its label fields, additional expressions and
        /// grouping expressions, with an empty list standing in when Grouping is null, all
        /// deduplicated. Children go through the same method, and the query is lazy, so nothing is
        /// built until a caller enumerates it.
        /// </summary>
        private static IEnumerable<TablixMember> BuildChartMembers(IEnumerable<ChartMember> members)
            => from member in members ?? Enumerable.Empty<ChartMember>()
               select new
               {
                   member,
                   @group = member.Grouping.Group(),
               }
                   into g
               select new
               {
                   g,
                   sort = g.member.Sorting.Sort(),
               }
                   into gg
               select new
               {
                   gg,
                   content = new Content(gg.g.member.Label.Fields().Concat(gg.g.member.AdditionalExpressions)
                                                      .Concat(gg.g.member.Grouping?.GroupExpressions.ToList()
                                                      ?? new List<ExpressionInfo>())
                                                      .Uniq(),
                                         regions: Enumerable.Empty<Region>())
               }
                   into ggg
               select new TablixMember(@group: ggg.gg.g.@group,
                                       sort: ggg.gg.sort,
                                       content: ggg.content,
                                       children: BuildChartMembers(ggg.gg.g.member.Children));

        /// <summary>
        /// Returns default(T) for a null source instead of calling p. For sequence results that
        /// default is null, which Concat then drops, so optional definition parts like Header can
        /// be passed in directly.
        /// </summary>
        private static T SafeSelectMany<O, T>(this O o, Func<O, T> p) where O : class
        {
            if (o == null)
            {
                return default(T);
            }

            return p(o);
        }

        /// <summary>
        /// Flattens the given sequences in argument order and drops both null sequences and null
        /// elements. For example, ([a, null], null, [b]) yields a, b.
        /// </summary>
        static IEnumerable<T> Concat<T>(params IEnumerable<T>[] ps) where T : class
        {
            return ps.Where(p => p != null)
                     .SelectMany(p => p, (p, e) => new { p, e })
                     .Where(p => p.e != null)
                     .Select(p => p.e);
        }

        /// <summary>
        /// Removes duplicates through a HashSet, using the element type's own equality and hash
        /// code. The order of the resulting array is whatever the set enumerates, not necessarily
        /// input order.
        /// </summary>
        public static T[] Uniq<T>(this IEnumerable<T> data) => new HashSet<T>(data).ToArray();

        /// <summary>
        /// Each data series becomes one row with one Content, whose fields come from its style,
        /// values, label, action, tooltip and marker. Optional label and marker parts go through
        /// SafeSelectMany, so missing ones add nothing.
        /// </summary>
        private static List<TablixRow> BuildChartMemberRow(DataSeriesCollection rows)
        {
            //当没有数据集时添加到位字段作为数据
            IEnumerable<TablixRow> NullRows = new[]
                    {
                        new TablixRow(new List<Content>
                        {
                            new Content(fields : null,
                                    regions : null)
                        })
                    };
           // Checks rows.Any() so that an empty collection still yields exactly one row. That
           // keeps the Tablix built for the plot from having zero rows.
           IEnumerable<TablixRow> BuildRows = rows.Any() ? rows.Select(sr => new TablixRow(new List<Content>
                                {
                                    new Content(Concat(
                                        sr.Style.Fields(),
                                        sr.Values.SelectMany(v => v.Value.Fields(), (v, e) => e),
                                        sr.Label.SafeSelectMany(l => Concat(l.Style.Fields(),
                                                                            l.ConnectingLineStyle.Color.Fields(),
                                                                            l.ConnectingLineStyle.Style.Fields(),
                                                                            l.ConnectingLineStyle.Width.Fields(),
                                                                            l.Value.Fields())),
                                        sr.Action.Fields(),
                                        sr.ToolTip.Value.Fields(),
                                        sr.Marker.SafeSelectMany(m => m.Style.Fields())
                                        )
                                        .Uniq(),
                                        regions: null
                                    )
                                }))
                    : NullRows;


            // Materializes the lazy Select so the caller can AddRange legend rows onto the
            // returned list.
            return BuildRows.ToList();
        }

        /// Legend的绘制，Color，Size，Shape
        private static IEnumerable<TablixRow> BuildChartMemberRow(LegendSeries sr)
        {
           // Returning null rather than an empty sequence is why the callers in Build check for
           // null before AddRange.
           if (sr.IsEmpty()) return null;

            /// 当为SeriesGroup时，只需在member里添加一个动作字段即可
            if (sr.Mode == LegendMode.SeriesGroups ||
                sr is ColorLegendSeries color && color.Mode == LegendMode.DataValues)
            {
                // Series-group mode, and a color legend in data-values mode, contribute only the
                // action's fields. The legend field expression is not added in these cases.
                return new TablixRow[] { 
                    new TablixRow(new List<Content>()
                    {
                        new Content(Concat(sr.Action.Fields()).Uniq(),
                                    regions : null)
                    })
                };
            }
            else
            {
                // Other modes need the legend's Field expression together with its action fields,
                // deduplicated in one single-content row.
                return new TablixRow[]{
                    new TablixRow(new List<Content>()
                    {
                        new Content(Concat(sr.Field.Fields(),
                                           sr.Action.Fields()).Uniq(),
                                    regions : null)
                    })
                };
            }
        }

        #endregion
    }
}
