/*
 * Turns a chart plot's series and category groupings into two trees of ChartDefinitionBuilder
 * nodes, returned together as a ChartDef. Each grouping list is copied and given a trailing leaf
 * grouping with one static member. It is then folded into a chain of GroupLevel objects, with the
 * first grouping outermost. The recursive Make expands that chain into nodes: one node per static
 * member, or a single node for a dynamic grouping. The three public entry points differ in how
 * they prepare the series groupings: MakeDefinition prepends a synthetic static level with one
 * member per data series and per non-empty color, size or shape series; the XY-without-groups
 * variant replaces the series groupings with only that level and appends an empty category
 * grouping; the XY-grouped variant uses the plot's groupings as they are.
 */
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;
using GrapeCity.ActiveReports.ReportsCore.DataBuilder;
using GD = GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal sealed class ChartDefinitionBuilder
    {
        /// <summary>
        /// Builds one node from a level. A static level keeps no Grouping or Sorting, which is what
        /// makes IsStatic true, while the data element settings are still read from the level's
        /// grouping. children is copied to an array, with null becoming empty, so the lazy child
        /// sequences from Make are evaluated here, once.
        /// </summary>
        private ChartDefinitionBuilder(GroupLevel level, Enterprise.Data.Expressions.ExpressionInfo label, IEnumerable<ChartDefinitionBuilder> children, int index)
        {
            AdditionalExpressions = level.AdditionalExpressions;
            Label = label;
            Grouping = level.IsStatic ? null : level.Grouping;
            Sorting = level.IsStatic ? null : level.Sorting;
            Style = level.Style;
            Children = (children ?? Enumerable.Empty<ChartDefinitionBuilder>()).ToArray();
            IsCategory = level.IsCategory;
            StaticIndex = index;
            DataCollectionName = level.Grouping.DataCollectionName;
            DataElementName = level.Grouping.DataElementName;
            DataElementOutput = level.Grouping.DataElementOutput;
        }

        public string DataCollectionName { get; private set; }

        public GD.DataElementOutput DataElementOutput { get; private set; }

        public string DataElementName { get; private set; }

        public GD.Grouping Grouping { get; private set; }

        /// <summary>
        /// Empty for static nodes, since they hold no Grouping.
        /// </summary>
        public string GroupName => Grouping == null ? string.Empty : Grouping.Name;

        public GD.SortByCollection Sorting { get; private set; }

        public GD.Style Style { get; private set; }

        public ChartDefinitionBuilder[] Children { get; private set; }

        public bool IsCategory { get; private set; }

        public Enterprise.Data.Expressions.ExpressionInfo Label { get; private set; }

        public Enterprise.Data.Expressions.ExpressionInfo[] AdditionalExpressions { get; private set; }

        public bool IsStatic => Grouping == null;

        /// <summary>
        /// For a static node, its position among its level's static members; for a dynamic node,
        /// the position of the static member above it, or 0 at the root.
        /// </summary>
        public int StaticIndex { get; private set; }

        /// <summary>
        /// Adds each grouping of the plot's collection to a new collection, so the Insert, Add and
        /// Clear calls below change the copy rather than the plot's own list.
        /// </summary>
        private static SeriesGroupingCollection Uniq(SeriesGroupingCollection groupsPlot)
        {
            var result = new SeriesGroupingCollection();
            foreach (var item in groupsPlot)
                result.Add(item);
            return result;
        }

        private static CategoryGroupingCollection Uniq(CategoryGroupingCollection groupsPlot)
        {
            var result = new CategoryGroupingCollection();
            foreach (var item in groupsPlot)
                result.Add(item);
            return result;
        }

        /// <summary>
        /// Holds the root nodes of the category tree and of the series tree.
        /// </summary>
        public struct ChartDef
        {
            public readonly ChartDefinitionBuilder[] CategoryMembers;
            public readonly ChartDefinitionBuilder[] SeriesMembers;

            public ChartDef(ChartDefinitionBuilder[] categoryMembers, ChartDefinitionBuilder[] seriesMembers)
            {
                CategoryMembers = categoryMembers;
                SeriesMembers = seriesMembers;
            }
        }

        /// <summary>
        /// One level in a singly linked chain of groupings, outermost first, linked through
        /// ChildLevel; Make walks this chain recursively.
        /// </summary>
        private class GroupLevel
        {
            public GroupLevel(SeriesGrouping grouping, Enterprise.Data.Expressions.ExpressionInfo[] expr, GroupLevel childLevel)
            {
                AdditionalExpressions = expr;
                ChildLevel = childLevel;
                StaticMembers = grouping.StaticGroups;
                Grouping = grouping.Grouping;
                Sorting = grouping.Sorting;
            }

            public GroupLevel(CategoryGrouping grouping, GroupLevel childLevel)
            {
                // Category levels never carry the extra field expressions that series levels get.
                AdditionalExpressions = new Enterprise.Data.Expressions.ExpressionInfo[0];
                ChildLevel = childLevel;
                StaticMembers = grouping.StaticGroups;
                Grouping = grouping.Grouping;
                Sorting = grouping.Sorting;
                IsCategory = true;
                Label = grouping.Label;
            }

            public ActiveReports.PageReportModel.Style Style { get; private set; }

            public ActiveReports.PageReportModel.StaticMemberCollection StaticMembers { get; private set; } = new ActiveReports.PageReportModel.StaticMemberCollection();

            public ActiveReports.PageReportModel.Grouping Grouping { get; private set; }

            public ActiveReports.PageReportModel.SortByCollection Sorting { get; private set; }

            public Enterprise.Data.Expressions.ExpressionInfo Label { get; private set; }

            public Enterprise.Data.Expressions.ExpressionInfo[] AdditionalExpressions { get; private set; }

            public GroupLevel ChildLevel { get; private set; }

            /// <summary>
            /// A level with any static member is expanded into one node per member; otherwise it
            /// becomes a single dynamic node.
            /// </summary>
            public bool IsStatic => StaticMembers != null && StaticMembers.Count > 0;

            public bool IsCategory { get; private set; }
        }

        /// <summary>
        /// Appends count static members, all labelled with the same constant expression; a count of
        /// zero or less adds nothing.
        /// </summary>
        private static void Fill(ActiveReports.PageReportModel.StaticMemberCollection staticMembers, int count, string label)
        {
            if (count > 0)
            {
                for (var i = 0; i < count; i++)
                    staticMembers.Add(new ActiveReports.PageReportModel.StaticMember { Label = (Enterprise.Data.Expressions.ExpressionInfo)label });
            }
        }

        public static ChartDef MakeDefinition(Definition.Plot plot)
        {
            var seriesGroups = Uniq(plot.SeriesGroupings);
            var categoryGroups = Uniq(plot.CategoryGroupings);

            var seriesCount = plot.DataSeries.Count();
            // A color, size or shape series that is not empty contributes one member per data
            // series; an empty one contributes none.
            var colors = plot.ColorSeries.IsEmpty() ? 0 : seriesCount;
            var sizes = plot.SizeSeries.IsEmpty() ? 0 : seriesCount;
            var shapes = plot.ShapeSeries.IsEmpty() ? 0 : seriesCount;

            // Either branch leaves a fresh static grouping at index 0, ahead of the plot's own
            // groupings, so it becomes the outermost series level.
            if (seriesGroups.Count == 0)
            {
                seriesGroups.Add(new Definition.SeriesGrouping());
            }
            else
            {
                seriesGroups.Insert(0, new Definition.SeriesGrouping());
            }

            // Example: two data series, a non-empty color series and empty size and shape series
            // give four static members, in the order Series, Series, Color, Color.
            Fill(seriesGroups[0].StaticGroups, seriesCount, "Series");
            Fill(seriesGroups[0].StaticGroups, colors, "Color");
            Fill(seriesGroups[0].StaticGroups, sizes, "Size");
            Fill(seriesGroups[0].StaticGroups, shapes, "Shape");

            // Fields used by size, shape and color series whose mode is SeriesGroups are gathered,
            // passed through ChartExpressionBuilder.Uniq and attached to every series level.
            var expressions = new List<Enterprise.Data.Expressions.ExpressionInfo>();

            if (plot.SizeSeries.Mode == Definition.LegendMode.SeriesGroups)
            {
                expressions.AddRange(ReportBuilder.Fields(plot.SizeSeries.Action));
            }

            if (plot.ShapeSeries.Mode == Definition.LegendMode.SeriesGroups)
            {
                expressions.AddRange(ReportBuilder.Fields(plot.ShapeSeries.Action));
            }

            if (plot.ColorSeries.Mode == Definition.LegendMode.SeriesGroups)
            {
                expressions.AddRange(ReportBuilder.Fields(plot.ColorSeries.Action));
            }

            var extra = ChartExpressionBuilder.Uniq(expressions);

            var series = Make(seriesGroups, extra).ToArray();
            // A null leaf list means the category tree ends at its own leaf level, with no extra
            // members appended.
            IEnumerable<ChartDefinitionBuilder> categories = null;
            return new ChartDef(Make(categoryGroups, categories).ToArray(), series);
        }

        public static ChartDef MakeDefinitionForXYNoGroups(Definition.Plot plot)
        {
            var seriesGroups = Uniq(plot.SeriesGroupings);
            var categoryGroups = Uniq(plot.CategoryGroupings);
            var seriesCount = plot.DataSeries.Count();
            var colors = plot.ColorSeries.IsEmpty() ? 0 : seriesCount;
            var sizes = plot.SizeSeries.IsEmpty() ? 0 : seriesCount;
            var shapes = plot.ShapeSeries.IsEmpty() ? 0 : seriesCount;

            // Any plot series groupings are dropped and an empty category grouping is appended.
            // The series tree then holds only the synthetic static level plus the leaf, and no
            // extra expressions are attached.
            seriesGroups.Clear();
            categoryGroups.Add(new Definition.CategoryGrouping());
            seriesGroups.Add(new Definition.SeriesGrouping());

            Fill(seriesGroups[0].StaticGroups, seriesCount, "Series");
            Fill(seriesGroups[0].StaticGroups, colors, "Color");
            Fill(seriesGroups[0].StaticGroups, sizes, "Size");
            Fill(seriesGroups[0].StaticGroups, shapes, "Shape");

            var series = Make(seriesGroups, new Enterprise.Data.Expressions.ExpressionInfo[0]).ToArray();
            IEnumerable<ChartDefinitionBuilder> categories = null;
            return new ChartDef(Make(categoryGroups, categories).ToArray(), series);
        }

        /// <summary>
        /// Uses the plot's series groupings as given, with no synthetic static level, but still
        /// attaches the gathered field expressions.
        /// </summary>
        public static ChartDef MakeDefinitionForXYGrouped(Definition.Plot plot)
        {
            var seriesGroups = Uniq(plot.SeriesGroupings);
            var categoryGroups = Uniq(plot.CategoryGroupings);

            var expressions = new List<Enterprise.Data.Expressions.ExpressionInfo>();
            if (plot.SizeSeries.Mode == Definition.LegendMode.SeriesGroups)
                expressions.AddRange(ReportBuilder.Fields(plot.SizeSeries.Action));

            if (plot.ShapeSeries.Mode == Definition.LegendMode.SeriesGroups)
                expressions.AddRange(ReportBuilder.Fields(plot.ShapeSeries.Action));

            if (plot.ColorSeries.Mode == Definition.LegendMode.SeriesGroups)
                expressions.AddRange(ReportBuilder.Fields(plot.ColorSeries.Action));

            var uniq = ChartExpressionBuilder.Uniq(expressions);
            var series = Make(seriesGroups, uniq).ToArray();
            IEnumerable<ChartDefinitionBuilder> categories = null;
            return new ChartDef(Make(categoryGroups, categories).ToArray(), series);
        }

        /// <summary>
        /// Lazily yields all of self, then all of other.
        /// </summary>
        private static IEnumerable<T> Concat<T>(IEnumerable<T> self, IEnumerable<T> other)
        {
            foreach (var item in self)
                yield return item;

            foreach (var item in other)
                yield return item;
        }

        /// <summary>
        /// Example: groupings A and B plus the leaf L reverse to L, B, A. The fold makes L with no
        /// child, then B over L, then A over B, and returns A as the outermost level.
        /// </summary>
        private static IEnumerable<ChartDefinitionBuilder> Make(IEnumerable<Definition.SeriesGrouping> groupsPlot, Enterprise.Data.Expressions.ExpressionInfo[] exprs)
        {
            // The trailing leaf grouping with one static member gives every branch a final static
            // node.
            var leafGroups = new[] { new Definition.SeriesGrouping { StaticGroups = { new ActiveReports.PageReportModel.StaticMember() } } };
            return Make(Concat(groupsPlot, leafGroups)
                .Reverse()
                .Aggregate(null as GroupLevel,
                    (level, group) => new GroupLevel(group, exprs, level)), null, 0);
        }

        private static IEnumerable<ChartDefinitionBuilder> Make(IEnumerable<Definition.CategoryGrouping> groupsPlot, IEnumerable<ChartDefinitionBuilder> items = null)
        {
            var leafGroups = new[] { new Definition.CategoryGrouping { StaticGroups = { new ActiveReports.PageReportModel.StaticMember() } } };
            return Make(Concat(groupsPlot, leafGroups)
                .Reverse()
                .Aggregate(null as GroupLevel,
                    (level, group) => new GroupLevel(group, level)), items, 0);
        }

        /// <summary>
        /// Recursively expands a level chain. index is passed down so that a dynamic child records
        /// which static member of its parent it sits under.
        /// </summary>
        private static IEnumerable<ChartDefinitionBuilder> Make(GroupLevel level, IEnumerable<ChartDefinitionBuilder> leafMembers = null, int index = 0)
        {
            // Past the last level, the optional leaf members are attached as children.
            if (level == null)
                return leafMembers ?? Enumerable.Empty<ChartDefinitionBuilder>();

            if (level.IsStatic)
            {
                // Each static member gets its own subtree, built by a separate recursive call. For
                // example, four members over a one-member leaf level give four nodes, each with
                // one child whose StaticIndex is 0.
                return level.StaticMembers
                    .Select((member, currIndex) => new ChartDefinitionBuilder(level, member.Label, Make(level.ChildLevel, leafMembers, currIndex), currIndex));
            }

            // A dynamic grouping becomes one node carrying the level's label, and it takes the
            // index handed down by its parent.
            var item = new ChartDefinitionBuilder(level, level.Label, Make(level.ChildLevel, leafMembers, index), index);

            return new[] { item };
        }
    }
}
