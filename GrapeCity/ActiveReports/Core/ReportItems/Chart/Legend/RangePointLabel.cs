/*
 * Data label that is drawn only when it fits the data-label clip rectangle or has been found
 * within the y-axis range. Render first lays the label out, so the rotated rectangle tested
 * against the clip is up to date.
 */
#pragma warning disable 109, 1591

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	class RangePointLabel<T0, T1> : LabelBase<T0, T1> where T0 : AttachmentHost where T1 : DataLabelModel
	{
		public RangePointLabel(T0 pointView, ITextContent content, T1 labelOptions) : base(pointView, content, labelOptions)
		{
		}

		protected override void Render(IChartRenderer context, IRenderContext args)
		{
			IAxisView axis = default(IAxisView);
			bool isInAxisRange = default(bool);
			T0 pointView = default(T0);
			double? maximumValue = default(double?), minimumValue = default(double?);

			// The label is laid out with no plot rectangle and a fresh RenderState before its
			// corners are tested.
			_layout(context, null, new RenderState());

			pointView = PointView;
			axis = pointView._getCartesianSeriesView()._getCartesianGroupView()._yAxisView();
			isInAxisRange = EmbeddedArrays.GetInt(1) != 0;
			pointView = PointView;

			// Range point views skip this test and keep the flag's embedded starting value. For
			// other points, a display value above the y-scale maximum or below its minimum changes
			// the flag; missing values count as the embedded default.
			if (!pointView._isRangePointView())
			{
				pointView = PointView;
				IPreviousValue dataPoint = pointView._getDisplayValue();
				if (dataPoint != null)
				{
					double? value = dataPoint.value;
					maximumValue = axis._scaleModel._maximum;
					minimumValue = axis._scaleModel._minimum;
					if ((value ?? EmbeddedArrays.GetDouble(0)) > (maximumValue ?? EmbeddedArrays.GetDouble(0)) || (value ?? EmbeddedArrays.GetDouble(0)) < (minimumValue ?? EmbeddedArrays.GetDouble(0)))
					{
						isInAxisRange = EmbeddedArrays.GetInt(0) != 0;
					}
				}
			}

			IRectangle dataView = args._dataLabelClipRectangle;
			RotatedRectangle textRect = _rotatedRectangle();

			// The label is drawn when there is no clip rectangle, when the range flag is set, or
			// when all four corners of the rotated rectangle lie inside the clip rectangle.
			if (dataView == null || isInAxisRange || dataView.contains(textRect.leftTop) && dataView.contains(textRect.leftBottom) && dataView.contains(textRect.rightTop) && dataView.contains(textRect.rightBottom))
			{
				base.Render(context, args);
			}
		}
	}
}
