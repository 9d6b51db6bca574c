namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Line overlay render info
	/// </summary>
	internal class LineAttachmentInfo : ILineEndpoints
	{
		/// <summary>
		/// Line start
		/// </summary>
		private IPoint2 startPoint;

		public IPoint2 start
		{
			get
			{
				return this.startPoint;
			}
			set
			{
				this.startPoint = value;
			}
		}

		/// <summary>
		/// Line end
		/// </summary>
		private IPoint2 endPoint;

		public IPoint2 end
		{
			get
			{
				return this.endPoint;
			}
			set
			{
				this.endPoint = value;
			}
		}
	}
}
