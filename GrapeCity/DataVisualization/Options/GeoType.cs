/*
 * Geometry and feature kinds matching the GeoJSON object types; Point is 0.
 */
namespace GrapeCity.DataVisualization.Options
{
	internal enum GeoType
	{
		Point,
		MultiPoint,
		LineString,
		MultiLineString,
		Polygon,
		MultiPolygon,
		GeometryCollection,
		Feature,
		FeatureCollection,
	}
}
