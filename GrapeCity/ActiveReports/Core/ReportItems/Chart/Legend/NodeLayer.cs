/*
 * Holds the nodes placed at one layer position and totals their weights.
 */
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class NodeLayer
	{
		private System.Collections.Generic.List<NodeView2> nodes;
		private int index;

		public NodeLayer(int a)
		{
			Nodes = new System.Collections.Generic.List<NodeView2>();
			Index = a;
		}

		public System.Collections.Generic.List<NodeView2> Nodes
		{
			get
			{
				return nodes;
			}
			private set
			{
				nodes = value;
			}
		}

		public int Index
		{
			get
			{
				return index;
			}
			set
			{
				index = value;
			}
		}

		/// <summary>
		/// Adds each node's _weight to the starting value, so an empty layer returns that starting
		/// value unchanged.
		/// </summary>
		public double TotalWeight()
		{
			double b = EmbeddedArrays.GetDouble(0);
			foreach (NodeView2 e in Nodes)
			{
				b += e._weight();
			}
			return b;
		}
	}
}
