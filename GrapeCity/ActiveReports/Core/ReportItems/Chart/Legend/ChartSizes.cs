/*
 * Holds a measured overall size along with the sizes of an axis's lines, labels, single label and
 * title. Any size that is not given is replaced with a zero size, so every part is always set.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class ChartSizes : MeasureResult, IAxisSizeMeasure, IMeasureResult
	{
		public ChartSizes(ISize size, ISize linesSize = null, ISize lablesSize = null, ISize labelSize = null, ISize titleSize = null) : base(size)
		{
			_linesSize = linesSize == null ? GeometryFactory.buildSize(0, 0) : linesSize;
			_lablesSize = lablesSize == null ? GeometryFactory.buildSize(0, 0) : lablesSize;
			_labelSize = labelSize == null ? GeometryFactory.buildSize(0, 0) : labelSize;
			_titleSize = titleSize == null ? GeometryFactory.buildSize(0, 0) : titleSize;
		}

		public ISize _linesSize { get; private set; }

		public ISize _lablesSize { get; private set; }

		public ISize _labelSize { get; private set; }

		public ISize _titleSize { get; private set; }
	}
}
