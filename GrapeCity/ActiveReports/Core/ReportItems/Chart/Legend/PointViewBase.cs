namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PointViewBase : DataLabelLayoutBase
	{
		public PointViewBase(ICartesianSeriesView seriesView, CartesianPointData pointData, int index, IInterfaceQueryable source)
			: base(seriesView, pointData, index, source)
		{
		}

		/// <summary>
		/// Subtracts the extent, scaled by a stored factor, from origin plus offset, giving the
		/// lower bound.
		/// </summary>
		protected override double __n1f3fc9ca5ea8221fcac930e2(double origin, double offset, double extent, double other)
		{
			return origin + offset - extent * EmbeddedArrays.GetDouble(27);
		}

		/// <summary>
		/// Mirror of the method above: adds the same scaled extent, so the two results sit
		/// symmetrically around origin plus offset.
		/// </summary>
		protected override double __naf27355a0332e15beb57104f(double origin, double offset, double extent, double other)
		{
			return origin + offset + extent * EmbeddedArrays.GetDouble(27);
		}

		public override ILabelView _createDataLabelView(DataLabelModel model)
		{
			ITextContent textContent = _dataLabel();
			// No text content means no label view is built, and callers receive null.
			if (textContent != null)
			{
				return new AngleSweepCalculator<PointViewBase, DataLabelModel>(this, textContent, model);
			}
			return null;
		}
	}
}
