namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a line metrics results.
	/// </summary>
	internal class LineMetricsCollection : IMultiLineMetrics 
	{

        ISize totalSize;

public ISize size 
		{
			get
			{
				return totalSize;
			}
			private set
			{
				totalSize = value;
			}
		}

        System.Collections.Generic.List<ITextLineMetric> metrics;

public System.Collections.Generic.List<ITextLineMetric> lineMetricsResults 
		{
			get
			{
				return metrics;
			}
			private set
			{
				metrics = value;
			}
		}
		
		///<summary>
		/// Initializes a new instance of the <see cref="LineMetricsCollection"/> class.
		///</summary>
		///<param name="lineMetricsResults">A line metrics results.</param>
		///<param name="size">A text size.</param>
		public LineMetricsCollection(System.Collections.Generic.List<ITextLineMetric> lineMetricsResults, ISize size)
		{
			this.lineMetricsResults = ArrayExtensions.slice(lineMetricsResults);
			this.size = size;
		}
	}
}
