/*
 * Data label for a point view; it uses LabelBase's behaviour unchanged with its own type
 * constraints.
 */
#pragma warning disable 109, 1591

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	class GenericPointLabel<T0, T1> : LabelBase<T0, T1> where T0 : AltAttachmentHost where T1 : DataLabelModel
	{
		public GenericPointLabel(T0 pointView, ITextContent content, T1 labelOptions) : base(pointView, content, labelOptions)
		{
		}
	}
}
