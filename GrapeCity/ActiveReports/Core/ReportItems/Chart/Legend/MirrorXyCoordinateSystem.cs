/*
 * Chart element registered under the type MirrorCartesianXy whose coordinate system views come
 * from CartesianViewFactory; _type repeats the literal passed to the base constructor and
 * CartesianPlugin.type.
 */
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MirrorXyCoordinateSystem : ChartElementBase3
    {
        public const string _type = "MirrorCartesianXy";

        public MirrorXyCoordinateSystem(ICoordinateLayoutDefinition definition, HAlign? horizontalAlignment, VAlign? verticalAlignment) : base(definition, "MirrorCartesianXy", horizontalAlignment, verticalAlignment, new CartesianViewFactory())
        {
        }
    }
}
