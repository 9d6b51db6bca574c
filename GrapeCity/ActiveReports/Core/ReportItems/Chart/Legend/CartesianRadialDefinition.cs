/*
 * Coordinate-system definition of type "CartesianRadial" that passes the layout option, outer
 * alignments and the shared coordinate-system view builder to its base.
 */
using System;
using GrapeCity.DataVisualization;
using GrapeCity.DataVisualization.Drawing;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CartesianRadialDefinition : ChartElementBase3
	{
		/// <summary>
		/// Type string that CartesianRadialPlugin matches to build this definition.
		/// </summary>
		public const string _type = "CartesianRadial";

		public CartesianRadialDefinition(ICoordinateLayoutDefinition option, Nullable<HAlign> outerHAlign, Nullable<VAlign> outerVAlign) : base(option, ResourceStrings.LookupString("", 59184), outerHAlign, outerVAlign, CoordinateSystemViewBuilder2._viewBuilder)
		{
		}
	}
}
