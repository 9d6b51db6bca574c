/*
 * Arranges slicer states into a tree keyed by the ids on each state's key path, so states that
 * share a path prefix also share the nodes of that prefix.
 */
namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
    using System.Collections.Generic;
    using System.Linq;
    using GrapeCity.Enterprise.Data.DataEngine;

    internal class SlicerNode
    {
        private readonly int id;
        private readonly List<SlicerState> slicers;
        private readonly List<SlicerNode> children;

        public SlicerNode(int id)
        {
            this.id = id;
            slicers = new List<SlicerState>();
            children = new List<SlicerNode>();
        }

        public int Id => id;

        public List<SlicerState> Slicers => slicers;

        public List<SlicerNode> Children => children;

        public SlicerNode FindChildren(int id)
        {
            return Children.FirstOrDefault(a => a.Id == id);
        }

        public static SlicerNode Build(SlicerState[] slicers)
        {
            if (slicers == null || slicers.Length == 0)
            {
                return null;
            }

            // A root with id -1 holds the top-level nodes and is dropped on return.
            var root = new SlicerNode(-1);
            foreach (var ss in slicers)
            {
                // Paths [1,2] and [1,3] build node 1 with children 2 and 3, each holding its own
                // state; states with identical paths land in the same node's Slicers.
                var path = ss.Key.GetPath();
                if (path.Length == 0)
                {
                    continue;
                }

                var current = root;
                foreach (var part in path)
                {
                    var child = current.Children.FirstOrDefault(a => a.Id == part);
                    if (child == null)
                    {
                        child = new SlicerNode(part);
                        current.Children.Add(child);
                    }

                    current = child;
                }

                current.Slicers.Add(ss);
            }

            // Single throws unless exactly one top-level node exists, so every non-empty path must
            // start with the same id, and input whose paths are all empty also throws.
            return root.Children.Single();
        }
    }
}
