/*
 * Models one node in a tree of chart category levels. Each node holds its own key, its parent
 * node, a child list, and the field definitions and optional aggregate-value table given at
 * construction. The key path from the root down to this node is built on first request and then
 * cached.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class GroupTreeLevel: DataSliceBase, CategoryModel, IKeyed<ChartValue>, ITreeNode<CategoryModel>, IInterfaceQueryable
	{
		private BucketDictionary<string, ChartValue> _aggregateValueTable;
		private List<IDataFieldDefinition> _definitionList;
		private List<ChartValue> _keys;
		private readonly List<CategoryModel> _children = new List<CategoryModel>();
		private readonly CategoryModel _parent;
		private ChartValue _key;

		public BucketDictionary<string, ChartValue> _aggregateValues
		{
			get { return _aggregateValueTable; }
			private set { _aggregateValueTable = value; }
		}

		public List<IDataFieldDefinition> _definitions
		{
			get { return _definitionList; }
			private set { _definitionList = value; }
		}

		/// <summary>
		/// aggregateValues defaults to null, so _aggregateValues may be null for a node built
		/// without it.
		/// </summary>
		public GroupTreeLevel(ChartValue key, IDataSlice parent, CategoryModel gtlparent, List<IDataFieldDefinition> definitions, BucketDictionary<string, ChartValue> aggregateValues = null)
			: base(parent)
		{
			_key = key;
			_definitions = definitions;
			_aggregateValues = aggregateValues;
			_parent = gtlparent;
		}

		/// <summary>
		/// Walks from this node up through _getParent, inserting each key at the front, so the
		/// root's key comes first; for root A, child B and this node C the result is [A, B, C].
		/// </summary>
		public List<ChartValue> _getKeys()
		{
			if (_keys == null)
			{
				_keys = new List<ChartValue>();
				for (CategoryModel parent = this; parent != null; parent = parent._getParent())
					_keys.Insert(0, parent.Key);
			}
			return _keys;
		}

		/// <summary>
		/// Returns the stored list itself, so anything a caller adds to it becomes a child of this
		/// node.
		/// </summary>
		public List<CategoryModel> _getChildren()
		{
			return _children;
		}

		public CategoryModel _getParent()
		{
			return _parent;
		}

		public ChartValue Key
		{
			get { return _key; }
			private set { _key = value; }
		}

		public IInterfaceQueryable queryInterface(string uuid)
		{
			// Answers with this node only when uuid equals the looked-up resource string,
			// otherwise null.
			return uuid == ResourceStrings.LookupString("", 58928) ? this : null;
		}
	}
}
