/*
 * Builds the list view for one side: it keeps only the legends whose position equals the builder's
 * and returns null when none remain, so LegendLayerViewBase gets no view for that side.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GrapeCity.ActiveReports.Core.Rendering.Internal;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class PositionedLegendListViewBuilder : ILegendListViewBuilder
	{
		private readonly LegendPosition position;

		public PositionedLegendListViewBuilder(LegendPosition position)
		{
			this.position = position;
		}

		public ILegendListView _buildLegendListView(ILegendLayerView owner, List<ILegendView> legends)
		{
			// The filtered list replaces the parameter, so the view receives only this side's
			// legends.
			legends = ArrayExtensions.filter<ILegendView>(legends, new Func<ILegendView, bool>(this.MatchesPosition));
			if (legends.Count <= 0)
			{
				return null;
			}
			return new PositionedLegendListView(owner, legends, this.position);
		}

		private bool MatchesPosition(ILegendView legend)
		{
			return legend._position() == this.position;
		}
	}
}
