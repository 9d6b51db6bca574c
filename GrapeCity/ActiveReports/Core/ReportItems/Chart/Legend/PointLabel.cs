/*
 * Defines a label bound to a point view, passing the view and style straight to LabelBase.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PointLabel : LabelBase<IJunctionSource>
	{
		public PointLabel(IPointView2 pointView, StyleOption style) : base(pointView, style)
		{
		}
	}
}
