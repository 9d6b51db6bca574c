/*
 * Adds summary rows to each selected item data source in a collection, but only when the config is
 * an aggregate transform. A source's items are either aggregated as a whole or split into groups
 * by key fields. Each resulting row of output values is spliced into the item list at a position
 * chosen by the concat kind. The source is then re-indexed, and its schema gains data fields for
 * property names it does not yet cover. queryInterface hands out the static default instance for
 * the IAction names.
 */
using System;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using ConcatType = GrapeCity.DataVisualization.Options.ConcatType;

	internal class AggregateTransform : IViewTransformer, IInterfaceQueryable, IPluginInfo
	{
		/// <summary>
		/// Shared evaluator used both for whole-list aggregation and by every ItemAggregator this
		/// class creates.
		/// </summary>
		private readonly IAggregator2 aggregator;
		private string pluginName;
		private string pluginType;
		private double pluginPriority;

		/// <summary>
		/// Private, so instances are built only inside this class, as for the static default
		/// plugin.
		/// </summary>
		AggregateTransform()
		{
			aggregator = new AggregateEvaluator();
			name = "";
			type = "";
			priority = EmbeddedArrays.GetDouble(0);
		}

#region IAction
/// <summary>
		/// Transform pump's data to append to corresponding DataSet in pump.
		/// </summary>
		/// <param name="pump">a pump with all data</param>
		/// <param name="config">transform config</param>
		/// <param name="tp">date parser</param>
		/// <param name="rt">plugin registry</param>
		public void transform(IDataSourceCollection pump, ITransform config, IDateParser tp, PluginRegistry rt = null)
		{
			if (config is IAggregateTransform
			){
				// A null names list selects every items source; otherwise a source is skipped
				// unless its schema name is in the list, so sources without a schema name are then
				// skipped.
				List<string> includes = config.names;
				foreach (var ds in pump._getDataSources())
				{
					if (ds is IItemsDataSource
					){
						IItemsDataSource ods = ds as IItemsDataSource;
						if (includes != null)
						{
							if (ds._schema._name == null || ArrayExtensions.indexOf(includes, ds._schema._name) < 0)
							{
								continue;
							}
						}

						IAggregateTransform cfg = (IAggregateTransform)config;
						List<string> groupby = cfg.groupby;
						List<object> items = ods._items;
						List<IAggregateItem> aggregate = cfg.aggregate;
						IConcat concat = cfg.concat;
						// Missing concat settings fall back to appending at the end; the kind is
						// converted through int, so the two enums are matched by numeric value.
						ConcatType concatType = concat != null
											  ? (ConcatType)(int)concat.ConcatKind
											  : ConcatType.End;
						List<object> customs = new List<object>();
						// Custom positions are turned into item references before any row is
						// inserted, so later splices do not change which items they point at.
						if (concatType == ConcatType.Custom)
						{
							customs = ResolveCustomItems(items, concat.customArray);
						}

						// Without groupby the whole item list yields one row; reusing an output
						// name throws a duplicate-column error, and entries with neither outputAs
						// nor field are dropped.
						if (groupby == null)
						{
							Dictionary<string, ChartValue> es = new Dictionary<string, ChartValue>();
							if (aggregate != null && aggregate.Count > 0)
							{
								foreach (var e in aggregate)
								{
									if (e != null)
									{
										PassthroughValueResolver f = new PassthroughValueResolver(e.field);
										ChartValue g = aggregator._aggregate(e.AggregateOption2, items, f);
										string field = e.outputAs != null
													? e.outputAs
													: e.field;
										if (field != null)
										{
											if (!HashHelper._hasProperty(es, field, false))
											{
												DictionaryExtensions.set(es, field, g);
											}
											else
											{
												throw new ChartException2(GrapeCity.DataVisualization.Chart.ErrorCode.LabelDuplicateColumnName, field, "");
											}
										}
									}
								}
							}

							// This branch uses only the first resolved custom item.
							object h = customs.Count > 0
								   ? ArrayExtensions.Get(customs, 0)
								   : null;
							InsertAggregatedItem(items, new ItemAggregator(es, aggregator), es, concatType, h);
						}
						else
						{
							// Each group whose aggregate is not null takes the next custom item in
							// order, so with custom indexes [2, 5] the first group's row goes
							// before the item that was at 2 and the second's before the item that
							// was at 5; later groups get null and their rows go to the end.
							foreach (var g in GroupItems(ods, groupby))
							{
								Dictionary<string, ChartValue> f = g._aggregate(aggregate);
								if (f != null)
								{
									object h = customs.Count > 0
										   ? ArrayExtensions.shift(customs)
										   : null;
									InsertAggregatedItem(items, g, f, concatType, h);
								}
							}
						}

						// Inserted rows shift positions, so indexes are rebuilt before the schema
						// is refreshed.
						ods._reIndexes(null);
						UpdateSchema(ods);
					}
				}
			}
		}
#endregion

		/// <summary>
		/// Name of this plugin instance.
		/// </summary>
		public string name
		{
			get
			{ return this.pluginName; }

			private set
			{ this.pluginName = value; }
		}

		/// <summary>
		/// Type of this plugin instance.
		/// </summary>
		public string type
		{
			get
			{ return this.pluginType; }

			private set
			{ this.pluginType = value; }
		}

		/// <summary>
		/// Transform's priority only takes effect after joining plugin-pipeline.
		/// </summary>
		public double priority
		{
			get
			{ return this.pluginPriority; }

			private set
			{ this.pluginPriority = value; }
		}

		/// <summary>
		/// Returns this instance when the requested interface is supported.
		/// </summary>
		/// <param name="kind">interface name</param>
		/// <returns>this instance, or null when the interface is not supported</returns>
		public IInterfaceQueryable queryInterface(string kind)
		{
			// Only the two IAction names are answered; any other kind yields null.
			if (kind == "IAction" || kind == "IAction@1")
			{
				return this;
			}

			return null;
		}

		/// <summary>
		/// Builds groups in first-seen order by comparing each item's key dictionary with every
		/// existing group, so the work grows with items times groups; the original item index is
		/// recorded with each appended item.
		/// </summary>
		List<ItemAggregator> GroupItems (IItemsDataSource source, List<string> groupBy)
		{
			List<ItemAggregator> groups = new List<ItemAggregator>();
			for (var index = 0; index < source._items.Count; ++index)
			{
				object item = source._items[index];
				Dictionary<string, ChartValue> keys = new Dictionary<string, ChartValue>();
				if (groupBy != null)
				{
					foreach (var field in groupBy)
					{
						if (field != null 
						&& HashHelper._hasProperty(item, field, true)
						){
							// Reads the key under the schema data field's name for this field and
							// converts it to a ChartValue.
							DictionaryExtensions.set(keys, field, ValueConverter2.FromObject(HashHelper._getPropertyValue(item, source._schema._getDataField(field)._name)));
						}
					}
				}

				bool found = false;
				foreach (var group in groups)
				{
					if (group._isDuplicate(keys))
					{
						group._append(item, index);
						found = true;
						break;
					}
				}

				if (!found)
				{
					ItemAggregator newGroup = new ItemAggregator(keys, aggregator);
					newGroup._append(item, index);
					ArrayExtensions.Append(groups, newGroup);
				}
			}

			return groups;
		}
		/// <summary>
		/// Chooses the insertion index from the concat kind, then splices the values, converted to
		/// an object dictionary, in without removing anything. GroupStart with no start item leaves
		/// index 0. GroupEnd places the row right after the group's last item, or at the end when
		/// there is none. Any unlisted kind also leaves index 0.
		/// </summary>
		void InsertAggregatedItem (List<object> items, ItemAggregator group, Dictionary<string, ChartValue> values, ConcatType concatType, object customItem)
		{
			int index = 0;
			switch (concatType)
			{
				case ConcatType.Start:
					index = 0;
					break;
				case ConcatType.End:
					index = items.Count;
					break;
				case ConcatType.GroupStart:
					if (group._getStartItem() == null)
					{
						break;
					}

					index = ArrayExtensions.indexOf(items, group._getStartItem());
					break;
				case ConcatType.GroupEnd:
					if (group._getEndItem() != null)
					{
						index = ArrayExtensions.indexOf(items, group._getEndItem()) + 1;
					}
					else
					{
						index = items.Count;
					}

					break;
				case ConcatType.Custom:
					index = customItem != null 
						  ? ArrayExtensions.indexOf(items, customItem)
						  : items.Count;
					break;
			}

			ArrayExtensions.splice(items, index, 0, ValueConverter2.ToObjectDictionary(values));
		}
		/// <summary>
		/// Maps each index to the item at that position and keeps null for out-of-range indexes, so
		/// the result stays aligned with the input positions.
		/// </summary>
		List<object> ResolveCustomItems (List<object> items, List<int> indexes)
		{
			if (indexes == null)
			{
				return new List<object>();
			}

			List<object> result = new List<object>();
			foreach (var position in indexes)
			{
				object item = null;
				if (position >= 0 
				&& position < items.Count 
				){
					item = ArrayExtensions.Get(items, position);
				}

				ArrayExtensions.Append(result, item);
			}

			return result;
		}
		/// <summary>
		/// Walks every property of every item and adds a scalar field for each name the schema
		/// lacks. A scalar field is then swapped for a collection field depending on what
		/// NumberUtil.TypeOf reports for the property's value.
		/// </summary>
		void UpdateSchema (IItemsDataSource source)
		{
			List<object> items = source._items;
			var schemaName = source._schema._name;
			foreach (object item in items)
			{
				using (var names = HashHelper._getPropertyNames(item, true).GetEnumerator())
				{
					while (names.MoveNext())
					{
						string propertyName = names.Current;
						IDataField field = source._schema._getDataField(propertyName);
						if (field == null)
						{
							field = new ScalarDataField(propertyName, schemaName);
							source._schema._setDataField(propertyName, field);
						}

						var value = HashHelper._getPropertyValue(item, propertyName);
						if (field is ScalarDataField)
						{
							if (NumberUtil.TypeOf(value) == "")
							{
								IDataField collectionField = new CollectionDataField(propertyName, schemaName);
								source._schema._setDataField(propertyName, collectionField);
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// default plugin instance
		/// </summary>
		public static readonly AggregateTransform _defaultPlugin = new AggregateTransform();
	}
}
