/*
 * Provides chart series groupings: a collection with a null-tolerant AddRange, and a grouping
 * whose constructor sets its data collection name and element name and sets its data output to
 * Output.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using GrapeCity.ActiveReports.PageReportModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
	[Serializable]
	public sealed class SeriesGroupingCollection : Collection<SeriesGrouping>
	{
		public SeriesGroupingCollection()
		{
		}

		/// <summary>
		/// A null collection is ignored; otherwise each item goes through Add in enumeration order.
		/// </summary>
		public void AddRange(IEnumerable<SeriesGrouping> collection)
		{
			if (collection == null)
			{
				return;
			}
			foreach (SeriesGrouping item in collection)
			{
				Add(item);
			}
		}
	}
	[Serializable]
	[ToolboxItem(false)]
	public sealed class SeriesGrouping : GroupingBase
	{
		public SeriesGrouping()
		{
			base.Grouping.DataCollectionName = "SeriesGrouping_Collection";
			base.Grouping.DataElementName = "SeriesGrouping";
			base.Grouping.DataElementOutput = DataElementOutput.Output;
		}
	}
}
