/*
 * Builds a hierarchical legend for charts whose encodings are hierarchical: FieldLegend is the
 * legend definition, its LegendDataModel creates a LegendTreeBuilder as initializer, and that
 * builder produces LegendDataPointView items. PrepareLayout works out the legend levels, grows a
 * LegendNode tree from the paths of the plot's hierarchical point views, attaches each point to
 * its node, then walks the tree and creates one item per distinct key path at itemLevel.
 * ApplyLayout later colours the same tree top-down and pushes each node's colour into its points
 * and into the matching legend item. The builder's root, itemLevel, maxLevel and tintLevels are
 * shared by both phases, so PrepareLayout must run before ApplyLayout.
 */
#pragma warning disable 1634, 1691
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    /// <summary>
    /// Legend definition tied to one plot; its encoding carries the data field definitions that
    /// decide which hierarchy levels become legend entries.
    /// </summary>
    internal class FieldLegend : EncodedLegendItemBase<HierarchicalLegendEncoding>, IFieldLegend, ILegendDefinition2, ILegendItem, IPluginHost, IPluginObjectProvider, IPlotDefinitionProvider {
        public FieldLegend(IPlotDefinition _plot, GrapeCity.DataVisualization.Options.LegendType _type, HierarchicalLegendEncoding _encodingDefinition) : base(_plot, _type, (GrapeCity.DataVisualization.Chart.LegendVisualType)1, _encodingDefinition) { }
        public HierarchicalLegendEncoding _getHierarchicalFieldLegendEncodingDefinition() {
            return _encodingDefinition;
        }
        public override ILegend _createDataModel() {
            return new LegendDataModel(this);
        }
        /// <summary>
        /// Merging requires all of: the base rules pass, the other item belongs to the very same
        /// plot definition object, it is also a field legend, and both sides list equal data field
        /// definitions under the shared array comparer.
        /// </summary>
        public override bool _canMergeWith(ILegendItem _other) {
            if (!base._canMergeWith(_other)) 
                return false;
            if ((object)layout != (object)_other._getPlotDefinition()) 
                return false;
            if (!((object)_other is IFieldLegend)) 
                return false;
            var _legendA = (this as IFieldLegend)._getHierarchicalFieldLegendEncodingDefinition();
            var _legendB = ((object)_other as IFieldLegend)._getHierarchicalFieldLegendEncodingDefinition();
            return DataFieldDefinitionEqualityComparer._dataFieldDefinitionArrayEqualityComparer._equalsWith(_legendA._dataFieldDefinitions, _legendB._dataFieldDefinitions);
        }
    }
    internal class LegendTreeBuilder : SortedLegendBase<LegendDataModel, IFieldLegend> {
        /// <summary>
        /// Levels at which child nodes receive a tint of their parent's colour rather than the
        /// parent's colour itself; PrepareLayout replaces this one-element default whenever legend
        /// levels are found.
        /// </summary>
        private System.Collections.Generic.List<double> tintLevels = new System.Collections.Generic.List<double>() {
            EmbeddedArrays.GetDouble(0)
        };
        private LegendNode root;
        /// <summary>
        /// itemLevel is the first legend level and the depth at which BuildItems creates items;
        /// maxLevel is the last legend level and caps how deep AddPath grows the tree. Both stay at
        /// the double default when no levels are found.
        /// </summary>
        private double itemLevel, maxLevel;
        public LegendTreeBuilder(LegendDataModel _model, IFieldLegend _legendDefinition) : base(_model, _legendDefinition) {
            this.root = new LegendNode(null);
        }
        private System.Collections.Generic.List<string> GetPath(IHierarchicalPointView _point) {
            return _point._path();
        }
        protected override void PrepareLayout(IChartPlot _data) {
            var _encodingsDefinition = this.plotDefinition._getPlotDefinition()._getEncodingsDefinition();
            // Without hierarchical encodings nothing is built and the data source stays as it was.
            if (!((object)_encodingsDefinition is HierarchicalEncodingDefinition)) 
                return;
            var _ringChartEncodingsDefinition = (object)_encodingsDefinition as HierarchicalEncodingDefinition;
            // The tree is built only when both an aggregate value and a detail field encoding
            // exist.
            if (_ringChartEncodingsDefinition._getAggregateValueEncodingDefinition() != null && _ringChartEncodingsDefinition._getHierarchicalFieldsDetailEncodingDefinition() != null) {
                // For a single legend field City with detail fields Region, Country, City, indexOf
                // gives 2, so itemLevel and maxLevel both become 2.
                var _hierarchicalLevels = GetLegendLevels(_ringChartEncodingsDefinition);
                if (_hierarchicalLevels.Count > 0) {
                    this.itemLevel = ArrayExtensions.Get(_hierarchicalLevels, 0);
                    this.maxLevel = ArrayExtensions.Get(_hierarchicalLevels, _hierarchicalLevels.Count - 1);
                    this.tintLevels = _hierarchicalLevels;
                }
                var _plugins = _data._getDefinition()._plotAreaOption.plugins;
                var _pluginCollection = _data._getDefinition()._pluginCollection;
                var _pointViews = DataPointsPolicyBuilders._defaultBuildInLegendDataPointsPolicyBuilders()._dataPointsPolicy(this.legendDataSource, _plugins, _pluginCollection)._getPointViews(_data, this.legendDataSource);
                // Point views that are not hierarchical are skipped.
                foreach (var _p in _pointViews) {
                    if (!((object)_p is IHierarchicalPointView)) 
                        continue;
                    var _pointView = ((object)_p as IHierarchicalPointView);
                    // Paths are added before assignment so that the nodes this point and its
                    // descendants look up already exist; findChildByPath stops at the deepest
                    // existing node, so points below maxLevel attach to their truncated ancestor.
                    this.AddPointPaths(_pointView, this.maxLevel);
                    AssignPoints(_pointView);
                }
                var _path = new System.Collections.Generic.List<string>();
                // Items are created only after every point is in the tree, so each item's point
                // list covers all contributing points; the key stack starts empty.
                BuildItems(this.root, _path);
            }
            // This check runs even when no tree was built; a colour legend without field
            // definitions marks the data source unavailable.
            var _colorEncodingDefinition = _ringChartEncodingsDefinition._getColorEncodingDefinition();
            if ((object)_colorEncodingDefinition is IFieldLegend) {
                if (((object)_colorEncodingDefinition as IFieldLegend)._getHierarchicalFieldLegendEncodingDefinition()._dataFieldDefinitions == null) 
                    this.legendDataSource._setAvailable(false);
            }
        }
        private void AddPointPaths(IHierarchicalPointView _point, double _maxLevel) {
            var _paths = new System.Collections.Generic.List<System.Collections.Generic.List<string>>();
            // Only leaf paths are added, since each leaf path also creates every ancestor node on
            // the way down.
            CollectLeafPaths(_point, _paths);
            foreach (var _path in _paths) {
                LegendNode.AddPath(this.root, _path, _maxLevel);
            }
        }
        private void CollectLeafPaths(IHierarchicalPointView _point, System.Collections.Generic.List<System.Collections.Generic.List<string>> _paths) {
            // A child is kept when its depth is at most 1 or its key is not null; a point with no
            // kept children counts as a leaf and contributes its own path.
            var _leaves = ArrayExtensions.filter(_point._children, _child => !(_child._depth() > 1) || !(_child._key() == (ChartValue)null));
            if (_leaves.Count == 0) {
                ArrayExtensions.Append(_paths, _point._path());
            }
            foreach (var _child in _leaves) {
                CollectLeafPaths(_child, _paths);
            }
        }
        /// <summary>
        /// Recurses over the point and all descendants. A node's label comes from the first point
        /// that reaches it, and every point reaching it is appended.
        /// </summary>
        private void AssignPoints(IHierarchicalPointView _point) {
            var _node = root.findChildByPath(_point._path());
            if (_node != null) {
                if (_node.label == null) {
                    _node.label = _point._getName();
                }
                ArrayExtensions.Append(_node.points, _point);
            }
            foreach (var _child in _point._children) {
                AssignPoints(_child);
            }
        }
        /// <summary>
        /// Depth-first walk in which _keys acts as a stack: a child's key is pushed before it is
        /// handled and popped afterwards, so _keys always holds the keys from the top of the tree
        /// to the current child. Nodes at itemLevel become items and are not descended into; other
        /// nodes are recursed into.
        /// </summary>
        private void BuildItems(LegendNode _node, System.Collections.Generic.List<string> _keys) {
            ChartValue _key;
            System.Collections.Generic.List<IPointView2> _pointViews;
            ILegendItemData _item;
            var _items = this.legendDataSource.__items;
            // A single tooltip formatter is built per call and shared by the items that call
            // creates.
            var _tooltip = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, this.plotDefinition._pluginCollection);
            foreach (var _child in _node.children) {
                ArrayExtensions.Append(_keys, _child.Key);
                if (_child.level == this.itemLevel) {
                    _key = LegendDataPointView._generateKey(_keys);
                    _pointViews = this.legendDataSource._dataPointKeysMap._get(_key);
                    // The first node with a given joined key creates the item and its point list.
                    // Later nodes with the same key reuse both and only add their points.
                    if (_pointViews == null) {
                        _pointViews = new System.Collections.Generic.List<IPointView2>();
                        this.legendDataSource._dataPointKeysMap._set(_key, _pointViews);
                        _item = new LegendDataPointView(this.legendDataSource, _child.Key, _child.label, _keys, _tooltip);
                        ArrayExtensions.Append(_items, _item);
                    }
                    ArrayExtensions.Append(_pointViews, ArrayExtensions.toArray(_child.points));
                }
                else {
                    BuildItems(_child, _keys);
                }
                ArrayExtensions.RemoveLast(_keys);
            }
        }
        /// <summary>
        /// Colours are applied only when the data source reports the legend type passed here.
        /// </summary>
        protected override void ApplyLayout(IChartPlot _data) {
            if (!LegendHelper._isType(this.legendDataSource, new GrapeCity.DataVisualization.Options.LegendType?(default(GrapeCity.DataVisualization.Options.LegendType)))) 
                return;
            ApplyColor(_data);
        }
        protected void ApplyColor(IChartPlot _data) {
            // The root takes the iterator's colour with advance set to false. Its children then
            // draw their own colours and tint from it.
            this.root.color = this.NextColor(_data, false);
            this.ApplyNodeColors(_data, this.root, this.itemLevel, this.maxLevel);
        }
        /// <summary>
        /// Finds the legend item whose Path equals the leading keys of the point's path. It returns
        /// null for a null point, an empty item list, an empty path or no match. Keys are first
        /// filtered by a type test before slicing.
        /// </summary>
        private ILegendItemData FindLegendItem(LegendDataModel _customTooltipModel, IHierarchicalPointView _point) {
            if (_point == null) {
                return null;
            }
            var _path = this.GetPath(_point);
            var _pathA = _customTooltipModel._items();
            if (_pathA.Count == 0 || _path.Count <= 0)
                return null;
            var _pathB = new System.Collections.Generic.List<string>();
            foreach (var _key in _path) {
                if (NumberUtil.TypeOf((ChartValue)_key) == ResourceStrings.LookupString("", 62617)) {
                    var _keyString = _key;
                    ArrayExtensions.Append(_pathB, _keyString);
                }
            }
            foreach (var _item in _pathA) {
                if (!((object)_item is LegendDataPointView)) 
                    continue;
                var _i0 = 0;
                // The slice keeps the filtered keys up to and including index itemLevel so that it
                // can be compared with paths recorded at item depth.
                var _i1 = (int)this.itemLevel + 1;
                if (StringEqualityComparer._stringArrayEqualityComparer._equalsWith(ArrayExtensions.slice(_pathB, _i0, _i1), ((object)_item as LegendDataPointView).Path))
                    return ((object)_item as LegendDataPointView);
            }
            return null;
        }
        /// <summary>
        /// Called with itemLevel as _maxLevel. Children of nodes above item depth get their own
        /// colours. Deeper children either take a tint of the parent's colour, when their level is
        /// in tintLevels, or inherit it unchanged. The recursion visits every node once, parents
        /// before children, so a parent's colour is always set before its children read it.
        /// </summary>
        private void ApplyNodeColors(IChartPlot _data, LegendNode _treeNode, double _maxLevel, double _outermostLevel) {
            var _level = _treeNode.level + EmbeddedArrays.GetDouble(1);
            var _childNodes = _treeNode.children;
            for (var _index = 0; _index < _childNodes.Count; _index += 1) {
                var _childNode = ArrayExtensions.Get(_childNodes, _index);
                IColor _color;
                if (_treeNode.level < _maxLevel) {
                    if (_childNode.Key != null) {
                        // A value-based colour for the node's key is preferred; when there is no
                        // key or no mapped colour, the iterator is advanced for the next palette
                        // colour.
                        _color = this.GetValueColorProvider()._colorWithValue(DataValueConverter._fromStringOrNull(_childNode.Key));
                    }
                    else {
                        _color = null;
                    }
                    if (_color == null)
                        _color = NextColor(_data, true);
                    var _custom_model = FindLegendItem(this.legendDataSource, ArrayExtensions.Get(_childNode.points, 0));
                    // Only an item that has no colour yet is updated, so the first node that maps
                    // to an item decides its colour.
                    if (_custom_model != null && _custom_model._color() == null) {
                        _custom_model._updateColor(_color);
                    }
                }
                else {
                    if (ArrayExtensions.indexOf(this.tintLevels, _level) >= 0)
                        _color = TintColor(_treeNode.color, _index + 1, _childNodes.Count + 1);
                    else
                        _color = _treeNode.color;
                }
                _childNode.color = _color;
                // Every point attached to the node is given the node's colour for legend
                // rendering.
                foreach (var _point in _childNode.points) {
                    _point._setLegendColor(_color);
                }
                ApplyNodeColors(_data, _childNode, _maxLevel, _outermostLevel);
            }
        }
        /// <summary>
        /// Maps the legend's field names to their positions among the detail field names. No legend
        /// fields gives an empty list. One field gives its single index, clamped from below.
        /// Several fields are matched in order while scanning the detail fields, and the scan stops
        /// once all are found, so a field listed out of detail order is not matched and neither are
        /// those after it.
        /// </summary>
        private System.Collections.Generic.List<double> GetLegendLevels(HierarchicalEncodingDefinition _encodings) {
            var _keys = new System.Collections.Generic.List<string>();
            var _references = ArrayExtensions.Map(_encodings._getHierarchicalFieldsDetailEncodingDefinition()._dataFieldDefinitions, _definition => _definition._getFieldName());
            if (this.plotDefinition._getHierarchicalFieldLegendEncodingDefinition()._dataFieldDefinitions != null) {
                foreach (var _field in this.plotDefinition._getHierarchicalFieldLegendEncodingDefinition()._dataFieldDefinitions) {
                    ArrayExtensions.Append(_keys, _field._getFieldName());
                }
            }
            if (_keys.Count <= 0) {
                return new System.Collections.Generic.List<double>();
            }
            if (_keys.Count == 1) {
                double _level = ArrayExtensions.indexOf(_references, ArrayExtensions.Get(_keys, 0));
                _level = _level < EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(0) : _level;
                return new System.Collections.Generic.List<double>() {
                    _level
                };
            }
            var _lastLevelIndex = EmbeddedArrays.GetDouble(0);
            var _result = new System.Collections.Generic.List<double>();
            for (int _i = 0; _i < _references.Count; _i += 1) {
                if (ArrayExtensions.Get(_references, _i) == ArrayExtensions.Get(_keys, _lastLevelIndex)) {
                    ArrayExtensions.Append(_result, _i);
                    _lastLevelIndex += EmbeddedArrays.GetDouble(1);
                    if (_lastLevelIndex == _keys.Count) {
                        break;
                    }
                }
            }
            return _result;
        }
        /// <summary>
        /// _advance is passed straight to the iterator, so false reads the colour without moving to
        /// the next one.
        /// </summary>
        private IColor NextColor(IChartPlot _data, bool _advance) {
            return this.GetColorIterator(_data)._next(_advance);
        }
        /// <summary>
        /// Solid, linear-gradient and radial-gradient colours are tinted by _idx/_size; any other
        /// colour is returned unchanged.
        /// </summary>
        private IColor TintColor(IColor _color, double _idx, double _size) {
            if (_color is ISolidColor) {
                return ColorBuilder._buildColorByTint(_color, _idx / _size);
            }
            else if (_color is ILinearGradient) {
                return ColorBuilder._buildColorByTint(_color, _idx / _size);
            }
            else if (_color is IRadialGradient) {
                return ColorBuilder._buildColorByTint(_color, _idx / _size);
            }
            return _color;
        }
    }
    /// <summary>
    /// Tree node keyed by one path segment. The constructor adds the node to its parent's children
    /// and sets its level one step below the parent; a node without a parent gets a fixed starting
    /// level.
    /// </summary>
    internal class LegendNode {
        public LegendNode(LegendNode _parent) {
            this.points = new System.Collections.Generic.List<IHierarchicalPointView>();
            this.children = new System.Collections.Generic.List<LegendNode>();
            this.parent = _parent;
            if (_parent != null) {
                this.parent.children.Add(this);
                this.level = _parent.level + EmbeddedArrays.GetDouble(1);
            }
            else {
                this.level = EmbeddedArrays.GetDouble(25);
            }
        }
        public LegendNode parent {
            get;
            private set;
        }
        public System.Collections.Generic.List<LegendNode> children {
            get;
            private set;
        }
        public string Key {
            get;
            set;
        }
        public double level {
            get;
            set;
        }
        public IColor color {
            get;
            set;
        }
        public string label {
            get;
            set;
        }
        public System.Collections.Generic.List<IHierarchicalPointView> points {
            get;
            set;
        }
        /// <summary>
        /// Follows the path from this node, stopping at the first key with no child. It returns the
        /// deepest node reached and never null, falling back to this node when the first key is
        /// missing.
        /// </summary>
        public LegendNode findChildByPath(System.Collections.Generic.List<string> _path) {
            var _result = this;
            for (int _i = 0; _i < _path.Count; _i += 1) {
                var _child = _result.FindChild(ArrayExtensions.Get(_path, _i));
                if (_child == null)
                    break;
                else
                    _result = _child;
            }
            return _result;
        }
        private LegendNode FindChild(string _key) {
            foreach (var _child in children) {
                // Keys are compared with string ==, which is ordinal, and two null keys match each
                // other.
                if (_key == _child.Key) {
                    return _child;
                }
            }
            return null;
        }
        /// <summary>
        /// Creates the missing nodes along the path and reuses existing ones. Indices above
        /// _maxLevel are skipped, so with _maxLevel 1 the path A, B, C adds only A and B.
        /// </summary>
        public static void AddPath(LegendNode _treeNode, System.Collections.Generic.List<string> _path, double _maxLevel) {
            var _child = default(LegendNode);
            for (int _i = 0; _i < _path.Count; _i += 1) {
                if (_i > _maxLevel) {
                    break;
                }
                _child = _treeNode.FindChild(ArrayExtensions.Get(_path, _i));
                if (_child == null) {
                    _child = new LegendNode(_treeNode);
                    _child.Key = ArrayExtensions.Get(_path, _i);
                }
                _treeNode = _child;
            }
        }
    }
    internal class LegendDataModel : DataPointLegendItem<IFieldLegend> {
        public LegendDataModel(IFieldLegend _legendDefinition) : base(_legendDefinition) {
        }
        /// <summary>
        /// The tree builder is this model's initializer, so building happens through the base
        /// item's initialisation.
        /// </summary>
        protected override ILegendInitializer CreateInitializer() {
            return new LegendTreeBuilder(this, this.owner);
        }
    }
    /// <summary>
    /// Legend entry for one key path at item depth; Path feeds both its data point key and
    /// FindLegendItem's matching.
    /// </summary>
    internal class LegendDataPointView : RelatedPointLegendItem {
        public LegendDataPointView(LegendDataModel _model, string _name, string _label, System.Collections.Generic.List<string> _path, IValueFormatter _tooltip) : base(_model, _label, _tooltip) {
            this.Path = ArrayExtensions.slice(_path);
        }
        public System.Collections.Generic.List<string> Path {
            get;
            private set;
        }
        public override ChartValue _dataPointKey() {
            return _generateKey(this.Path);
        }
        /// <summary>
        /// Joins the path segments with a looked-up separator. Identical paths therefore yield
        /// identical keys, and BuildItems relies on this to share one point list per path.
        /// </summary>
        public static ChartValue _generateKey(System.Collections.Generic.List<string> _path) {
            return (ChartValue)ArrayExtensions.Join(_path, ResourceStrings.LookupString("", 62024));
        }
        /// <summary>
        /// Pre-order walk: the handler runs on a point before its children.
        /// </summary>
        private void VisitPoints<T0>(IHierarchicalPointView _point, Handler2<IHierarchicalPointView, T0> _handler, T0 _value) {
            _handler(_point, _value);
            foreach (var _child in _point._children) {
                this.VisitPoints(_child, _handler, _value);
            }
        }
        /// <summary>
        /// Expands each hierarchical related point into itself and all of its descendants, dropping
        /// views that are not hierarchical; the hit-item argument is passed as null.
        /// </summary>
        public override System.Collections.Generic.List<IPointView2> _getRelatedPointViews() {
            var _results = new System.Collections.Generic.List<IPointView2>();
            var _views = base._getRelatedPointViews();
            foreach (var _view in _views) {
                if (!((object)_view is IHierarchicalPointView)) 
                    continue;
                var _point = ((object)_view as IHierarchicalPointView);
                VisitPoints<IHitItem>(_point, (_visited, _hitItem) => ArrayExtensions.Append(_results, _visited), null);
            }
            return _results;
        }
    }
}
