/*
 * Generic subclass of PlacedDataLabelLayout that adds no behavior and only passes its model, text
 * content and design arguments to the base constructor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class LegendItemBuilder3<T0, T1> : PlacedDataLabelLayout<T0, T1> where T0 : BoundedPlotView where T1 : DataLabelModel
	{
		public LegendItemBuilder3(T0 model, ITextContent meta, T1 reportItemDesign) : base(model, meta, reportItemDesign)
		{
		}
	}
}
