/*
 * Detects whether a directed graph over vertices numbered from zero contains a cycle, using
 * depth-first search with three vertex states. Edges are first added to per-vertex adjacency
 * lists, then HasCycle starts a search from each unvisited vertex. The shared acyclic flag stops
 * all recursion as soon as an edge back into the current path is found.
 */
using System.Collections.Generic;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class CycleChecker
	{
		private readonly int vertexCount;
		private System.Collections.Generic.List<System.Collections.Generic.List<int>> adjacency;
		private bool acyclic;

		public CycleChecker(int a)
		{
			vertexCount = a;
			adjacency = new System.Collections.Generic.List<System.Collections.Generic.List<int>>();
			int za = 0;
			for (; za < a; za++)
			{
				ArrayExtensions.Append<System.Collections.Generic.List<int>>(adjacency, new System.Collections.Generic.List<int>());
			}
			acyclic = true;
		}

		public void AddEdge(int a, int b)
		{
			ArrayExtensions.Append<int>(ArrayExtensions.Get<System.Collections.Generic.List<int>>(adjacency, a), b);
		}

		/// <summary>
		/// Each vertex has one of three states: 0 unvisited, 1 on the current search path, 2 fully
		/// explored.
		/// </summary>
		public bool HasCycle()
		{
			System.Collections.Generic.List<int> c = ArrayExtensions.initialize<int>(new System.Collections.Generic.List<int>(), vertexCount);
			Fill(c, 0);
			int d;
			for (d = 0; d < vertexCount; d++)
			{
				if (!acyclic)
				{
					break;
				}
				if ((ArrayExtensions.Get<int>(c, d) != 0))
				{
					continue;
				}

				Visit(d, c);
			}
			return acyclic;
		}

		private void Visit(int c, System.Collections.Generic.List<int> d)
		{
			ArrayExtensions.Set<int>(d, c, 1);
			foreach (int f in ArrayExtensions.Get<System.Collections.Generic.List<int>>(adjacency, c))
			{
				if (ArrayExtensions.Get<int>(d, f) == 0)
				{
					this.Visit(f, d);
					if (!acyclic)
					{
						return;
					}
				}
				else if (ArrayExtensions.Get<int>(d, f) == 1)
				{
					acyclic = false;
					return;
				}
			}
			ArrayExtensions.Set<int>(d, c, 2);
		}

		private void Fill(System.Collections.Generic.List<int> c, int d)
		{
			int za = 0;
			for (; za < c.Count; za++)
			{
				ArrayExtensions.Set<int>(c, za, d);
			}
		}
	}
}
