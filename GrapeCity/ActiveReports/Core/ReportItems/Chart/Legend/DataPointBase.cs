/*
 * Defines the base types for a chart's data points and filterable slices, plus a holder for
 * coordinate system definitions. DataPointBase wraps a data slice and has two aggregate maps. One
 * is a chart-level extends map passed in by the creator. The other is a per-point bucket that
 * _getAggregateValue reads with keys of the form "aggregate_fieldName". Setting its _filtered flag
 * calls the overridable onFilteredChange hook, but only when the value actually changes.
 * FilteredElement keeps a plain filtered flag with no hook, and CoordinateSystemSet only stores
 * the list it is given.
 */
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend;
using GrapeCity.DataVisualization.Options;
using System;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class DataPointBase : DataSliceBase, IAggregatableItem, IInterfaceQueryable, IExtendedPointData, IBoundValues, IChartElement2
    {
        private readonly Dictionary<string, ChartValue> _items;
        private readonly Dictionary<string, ChartValue> _extendsGcObjects; // key : aggregate + fieldName, value : gc-option.
        /// <summary>
        /// Per-point aggregate values read by _getAggregateValue; the constructor replaces a null
        /// argument with an empty bucket, so this is never null.
        /// </summary>
        private BucketDictionary<string, ChartValue> extendsForItem;

        /// <summary>
        /// Returns the same dictionary instance the object holds, so changes made by callers are
        /// seen by this point.
        /// </summary>
        public Dictionary<string, ChartValue> GetItems()
        {
            return _items;
        }

        /// <summary>
        /// data index for core runtime.
        /// </summary>
        public double _dataIndex
        {
            get
            {
                // A point whose slice has no rows reports NaN; otherwise the first entry of
                // _indexes is its index.
                if (_dataSlices._getLength() == 0)
                {
                    return Double.NaN;
                }

                return _dataSlices._indexes[0];
            }
        }

        private bool __filtered; // internal property.

        /// <summary>
        /// filtered
        /// </summary>
        public bool _filtered
        {
            get
            {
                return __filtered;
            }
            set
            {
                // Only a real change calls onFilteredChange, so assigning the current value again
                // triggers no override.
                if (__filtered != value)
                {
                    __filtered = value;

                    onFilteredChange(value);
                }
            }
        }

        public DataPointBase(IDataSlice dataRoot,
          Dictionary<string, ChartValue> extendsGcObjects, BucketDictionary<string, ChartValue> extendsForItem) : base(dataRoot)
        {
            _extendsGcObjects = extendsGcObjects;

            this.extendsForItem = extendsForItem == null ? new BucketDictionary<string, ChartValue>() : extendsForItem;

            _items = new Dictionary<string, ChartValue>();

            // Sets the backing field directly so construction never runs the virtual hook.
            __filtered = false;
        }

        #region virtual methods

        protected virtual void onFilteredChange(bool filtered)
        {
        }

        #endregion

        #region public methods

        /// <summary>
        /// Builds the key the same way EncodedChartBase names its aggregate aliases: if the
        /// aggregate converts to "Sum" and the field is "Sales", the key is "Sum_Sales". Returns
        /// null when the bucket has no such key.
        /// </summary>
        public ChartValue _getAggregateValue(IDataField fieldKey, Aggregate aggregate)
        {
            var name = OptionEnumConverters._toStringFromAggregate(aggregate) + @"_" + fieldKey._name;

            if (extendsForItem._has(name))
            {
                return extendsForItem._get(name);
            }

            return null;
        }
        #endregion

        #region internal properties
        public Dictionary<string, ChartValue> extends => _extendsGcObjects;

        public string additionalKind { get; set; }

        #endregion

        #region public methods interface
        /// <summary>
        /// Answers only IGcCoreComponent.Key, with this object; every other key gets null.
        /// </summary>
        public virtual IInterfaceQueryable queryInterface(string key)
        {
            if (key == IGcCoreComponent.Key)
            {
                return this;
            }
            return null;
        }
        #endregion
    }



    internal abstract class FilteredElement : DataSliceBase, IFilterableSlices
    {
        private bool __filtered; // internal property.

        /// <summary>
        /// filtered
        /// </summary>
        public bool _filtered
        {
            get
            {
                return __filtered;
            }

            // Unlike DataPointBase, there is no change check and no notification here.
            set
            {
                __filtered = value;
            }
        }

        public FilteredElement(IDataSlice dataSlice) : base(dataSlice)
        {
            _filtered = false;
        }
    }

    internal class CoordinateSystemSet : IPlotCoordinateSystems
    {
        private List<ICoordinateSystemDefinition> _m_coordinateSystemDefinitions;

        public CoordinateSystemSet(List<ICoordinateSystemDefinition> coordinateSystemDefinitions)
        {
            _coordinateSystemDefinitions = coordinateSystemDefinitions;
        }

        public List<ICoordinateSystemDefinition> _coordinateSystemDefinitions
        {
            get { return _m_coordinateSystemDefinitions; }
            private set { _m_coordinateSystemDefinitions = value; }
        }
    }
}
