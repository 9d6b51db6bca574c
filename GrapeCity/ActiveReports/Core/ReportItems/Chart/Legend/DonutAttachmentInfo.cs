namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Donut Shape Info
	/// </summary>
	internal class DonutAttachmentInfo
	{
		/// <summary>
		/// The center of the donut
		/// </summary>
		private IPoint2 centerValue;

		/// <summary>
		/// The outer radius of the donut
		/// </summary>
		private double radiusValue;

		/// <summary>
		/// The inner radius of the donut
		/// </summary>
		private double innerRadiusValue;

		/// <summary>
		/// Donut start angle
		/// </summary>
		private double startAngleValue;

		/// <summary>
		/// Donut sweep angle
		/// </summary>
		private double sweepValue;

		private bool swapAxesValue;

		/// <summary>
		/// Is series group xReversed
		/// </summary>
		private bool xReversedValue;

		/// <summary>
		/// Is series group yReversed
		/// </summary>
		private bool yReversedValue;

		public IPoint2 center
		{
			get
			{
				return this.centerValue;
			}
			set
			{
				this.centerValue = value;
			}
		}

		public double radius
		{
			get
			{
				return this.radiusValue;
			}
			set
			{
				this.radiusValue = value;
			}
		}

		public double innerRadius
		{
			get
			{
				return this.innerRadiusValue;
			}
			set
			{
				this.innerRadiusValue = value;
			}
		}

		public double startAngle
		{
			get
			{
				return this.startAngleValue;
			}
			set
			{
				this.startAngleValue = value;
			}
		}

		public double sweep
		{
			get
			{
				return this.sweepValue;
			}
			set
			{
				this.sweepValue = value;
			}
		}

		public bool swapAxes
		{
			get
			{
				return this.swapAxesValue;
			}
			set
			{
				this.swapAxesValue = value;
			}
		}

		public bool xReversed
		{
			get
			{
				return this.xReversedValue;
			}
			set
			{
				this.xReversedValue = value;
			}
		}

		public bool yReversed
		{
			get
			{
				return this.yReversedValue;
			}
			set
			{
				this.yReversedValue = value;
			}
		}

		public DonutAttachmentInfo()
		{
		}
	}
}
