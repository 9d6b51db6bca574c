/*
 * Chart element for the MirrorCartesianPolygonal layout type, built from a definition, optional
 * alignment and a forward-filter view builder.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class MirrorPolygonalLayout : ChartElementBase3
	{
		public const string _type = "MirrorCartesianPolygonal";

		public MirrorPolygonalLayout(ICoordinateLayoutDefinition definition, HAlign? halign, VAlign? valign) : base(definition, "MirrorCartesianPolygonal", halign, valign, ForwardFilterViewBuilder._viewBuilder)
		{
		}
	}
}
