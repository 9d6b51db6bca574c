namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.Components.Algorithms;
	using GrapeCity.DataVisualization.Chart.Components.Variants;
	using GrapeCity.DataVisualization.Chart.Components.Variants.Indicators;
	using GrapeCity.DataVisualization.Chart.Data.Aggregations;
	using GrapeCity.DataVisualization.Chart.Data.Filters;
	using GrapeCity.DataVisualization.Chart.Data.Sorts;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Chart.Options;

	/// <summary>
	/// Represents the equality comparer for plot configuration option usage.
	/// </summary>
	internal class PlotConfigOptionEqualityComparer : IEquatable<PlotConfig2> 
	{
        readonly bool hasMarkup;

        readonly bool needOutline;
		
		///<summary>
		/// Initializes a new instance of the <see cref="PlotConfigOptionEqualityComparer"/> class.
		///</summary>
		///<param name="hasMarkup">True indicates to the option has markup.</param>
		///<param name="needOutline">True indicates to the option needs an outline.</param>
		public PlotConfigOptionEqualityComparer(bool hasMarkup = false, bool needOutline = true)
        {
            this.hasMarkup = hasMarkup;
            this.needOutline = needOutline;
		}

		public bool _equalsWith(PlotConfig2 first, PlotConfig2 second)
		{
			if ((object)first == (object)second)
			{
				return true;
			}

			if ((first == null) || (second == null))
			{
				return false;
			}

			if (this.hasMarkup == true)
			{
				if ((first.symbols != second.symbols))
				{
					return false;
				}
			}

			if (this.needOutline == true)
				return dkh._symbolDataPointStyleOptionEqualityComparer._equalsWith(first.style, second.style);
			else
				return dkg._styleDataPointStyleOptionEqualityComparer._equalsWith(first.style, second.style);
		}
	}
}
