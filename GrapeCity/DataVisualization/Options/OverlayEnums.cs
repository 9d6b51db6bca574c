/*
 * Overlay label display targets and detail levels: group, total or trellis.
 */
namespace GrapeCity.DataVisualization.Options {
	internal enum OverlayLabelDisplay
	{
		Legend,
		Plot,
		Both,
		None,
	}
	internal enum DetailLevel
	{
		Group,
		Total,
		Trellis,
	}
}
