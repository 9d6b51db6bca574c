namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a line metrics.
	/// </summary>
	internal class TextSizeInfo : ITextLineMetric, ICloneable<ITextLineMetric>
	{

        string textValue;

public string text 
		{
			get
			{
				return textValue;
			}
			private set
			{
				textValue = value;
			}
		}

        ISize sizeValue;

public ISize size 
		{
			get
			{
				return sizeValue;
			}
			private set
			{
				sizeValue = value;
			}
		}

		///<summary>
		/// Initializes a new instance of the <see cref="TextSizeInfo"/> class.
		///</summary>
		///<param name="text">A text.</param>
		///<param name="size">A size.</param>
		public TextSizeInfo(string text, ISize size)
		{
			this.text = text;
			this.size = size;
		}

		public ITextLineMetric clone()
		{
			return new TextSizeInfo(this.text, this.size);
		}
	}
}
