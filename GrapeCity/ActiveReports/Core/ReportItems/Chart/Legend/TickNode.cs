/*
 * One node of the tree that `TickTree` builds. It holds its key path, an axis range, a parent and
 * a list of children. A node starts unlinked with a range from two embedded values, and
 * `_setParent` links it to its parent in both directions.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TickNode : ITreeNodeRange, ITreeNode<ITreeNodeRange>
    {
        private ITreeNodeRange _parent;
        private readonly List<ITreeNodeRange> _children;
        private List<ChartValue> _keyList;
        private AxisRange _rangeValue;

        public List<ChartValue> Keys
        {
            get
            {
                return _keyList;
            }
            private set
            {
                _keyList = value;
            }
        }

        public AxisRange _range
        {
            get
            {
                return _rangeValue;
            }
            private set
            {
                _rangeValue = value;
            }
        }

        public TickNode(List<ChartValue> a)
        {
            _parent = null;
            // This starting range comes from embedded values; `TickTree._insert` overwrites
            // `Minimum` and `Maximum` on the node a key path ends at.
            _range = new AxisRange(EmbeddedArrays.GetDouble(6), EmbeddedArrays.GetDouble(5));
            Keys = a;
            _children = new List<ITreeNodeRange>();
        }

        public ITreeNodeRange _getParent()
        {
            return _parent;
        }

        public List<ITreeNodeRange> _getChildren()
        {
            return _children;
        }

        public void _setParent(ITreeNodeRange a)
        {
            // The parent is stored first and is then asked for its children list to append this
            // node, so it must not be null.
            _parent = a;
            ArrayExtensions.Append<ITreeNodeRange>(_parent._getChildren(), new ITreeNodeRange[] { this });
        }
    }
}
