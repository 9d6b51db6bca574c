/*
 * Holds the values, captions and grouping keys gathered for one chart data point, which
 * SeriesInfoBuilder fills in and later turns into condition strings.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataPointInfo
	{
		private bool nullAsZero;
		private object pointValue;
		public object Category;
		public object SeriesGroup;
		public object ValueDefinition;
		public object High;
		public object Low;
		public object Open;
		public object Close;
		public object Lower;
		public object LowerName;
		public object UpperName;
		public object Upper;
		public object X;
		public object Y;
		public DataPointInfo()
		{
		}
		public DataPointInfo(bool treatNullAsZero)
		{
			this.nullAsZero = treatNullAsZero;
		}
		public object Value
		{
			get
			{
				return this.pointValue;
			}
			set
			{
				// With null-as-zero on, a null value is stored as boxed int 0, so conditions built
				// later see 0 rather than null.
				DataPointInfo info = this;
				object obj;
				if (!this.nullAsZero)
				{
					obj = value;
				}
				else
				{
					obj = (value ?? 0);
				}
				info.pointValue = obj;
			}
		}
	}
}
