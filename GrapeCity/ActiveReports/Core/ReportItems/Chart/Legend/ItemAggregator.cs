/*
 * Collects the rows that belong to one group, identified by its group values, and turns them into
 * one output record. Callers append rows with their source indexes, which records a start item and
 * the item with the highest index. _aggregate copies the group values and then adds one computed
 * value per aggregate item, using the IAggregator2 given at construction. _isDuplicate lets a
 * caller test whether another set of group values describes this same group.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class ItemAggregator
    {
        private readonly IAggregator2 aggregator;
        private readonly Dictionary<string, ChartValue> groupValues;
        private readonly List<object> items;
        /// <summary>
        /// Both indexes hold -1 until the first append, which is how _append recognises an empty
        /// aggregator.
        /// </summary>
        private int startIndex;
        private object startItem;
        private int endIndex;
        private object endItem;
        public ItemAggregator(Dictionary<string, ChartValue> values, IAggregator2 aggregator)
        {
            this.aggregator = aggregator;
            this.groupValues = values;
            this.items = new List<object>();
            this.startIndex = -1;
            this.startItem = null;
            this.endIndex = -1;
            this.endItem = null;
        }

        public object _getStartItem()
        {
            return this.startItem;
        }

        public object _getEndItem()
        {
            return this.endItem;
        }

        /// <summary>
        /// Example: appending indexes 5, 2 and 7 leaves the start at index 5, because only the
        /// first append sets it, and the end at index 7, the highest seen. Items keep their append
        /// order.
        /// </summary>
        public void _append(object item, int index)
        {
            ArrayExtensions.Append(this.items, new object[] { item });
            if (this.startIndex == -1)
            {
                this.startIndex = index;
                this.startItem = item;
            }

            if (this.endIndex == -1 || index > this.endIndex)
            {
                this.endIndex = index;
                this.endItem = item;
            }
        }

        /// <summary>
        /// Group values are copied first, so an aggregate output can never replace them; an output
        /// whose name is already present throws ChartException2. With a null or empty aggregate
        /// list, the result is just a copy of the group values.
        /// </summary>
        public Dictionary<string, ChartValue> _aggregate(List<IAggregateItem> aggregates)
        {
            PassthroughValueResolver resolver;
            ChartValue value;
            Dictionary<string, ChartValue> result = new Dictionary<string, ChartValue>();
            foreach (string key in HashHelper._getPropertyNames(this.groupValues, true))
            {
                DictionaryExtensions.@set(result, key, DictionaryExtensions.@get(this.groupValues, key));
            }

            if (aggregates == null || aggregates.Count == 0)
            {
                return result;
            }

            foreach (IAggregateItem item in aggregates)
            {
                if (item != null)
                {
                    // item.field selects the value read from each collected row. The output name
                    // falls back to it when outputAs is null, and if both are null the computed
                    // value is discarded.
                    resolver = new PassthroughValueResolver(item.@field);
                    value = this.aggregator._aggregate(item.AggregateOption2, this.items, resolver);
                    string outputName = item.outputAs != null ? item.outputAs : item.@field;
                    if (outputName != null)
                    {
                        if (!HashHelper._hasProperty(result, outputName, false))
                        {
                            DictionaryExtensions.@set(result, outputName, value);
                        }
                        else
                        {
                            throw new ChartException2(
                                (GrapeCity.DataVisualization.Chart.ErrorCode)77,
                                new object[] { outputName, string.Empty });
                        }
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// Only the keys of this group are compared, so a values dictionary with extra keys can
        /// still count as a duplicate. An empty group matches only an empty values dictionary.
        /// </summary>
        public bool _isDuplicate(Dictionary<string, ChartValue> values)
        {
            ChartValue own;
            ChartValue other;
            List<string> keys = HashHelper._getPropertyNames(this.groupValues, true);
            if (keys.Count == 0)
            {
                if (HashHelper._getPropertyNames(values, true).Count == 0)
                {
                    return true;
                }

                return false;
            }

            foreach (string key in keys)
            {
                own = DictionaryExtensions.@get(this.groupValues, key);
                other = DictionaryExtensions.@get(values, key);
                if (own == null)
                {
                    if (other == null)
                    {
                        continue;
                    }

                    return false;
                }

                // Values that fail the == test still match when both hold a ScriptDate with the
                // same string form, so separate date instances written the same way count as the
                // same group.
                if (own == other)
                {
                    continue;
                }

                if (own.Value is ScriptDate)
                {
                    if (other != null && other.Value is ScriptDate)
                    {
                        if (own.toString() == other.toString())
                        {
                            continue;
                        }
                    }
                }

                return false;
            }

            return true;
        }
    }
}
