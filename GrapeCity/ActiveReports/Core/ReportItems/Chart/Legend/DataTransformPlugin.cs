/*
 * Unpivots a chart data source and supplies ordering, equality and conversion helpers for
 * ChartValue. transform reads series options that name one source, picks the fields to fold and
 * checks that the new key and value field names collide with no existing field. It then turns each
 * item into one record per folded field, holding that field's name as the key and its value as the
 * value, builds a new DataSource from those records and adds it to the collection.
 * DataValueComparer orders mixed values with nulls and NaN first, and DataValueConverter maps
 * ChartValue to and from nullable primitives, giving null when the type doesn't match.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using GrapeCity.DataVisualization.Chart;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataTransformPlugin : IViewTransformer, IInterfaceQueryable, IPluginInfo
	{

		private string _name;

		public string name
		{
			get
			{
				return this._name;
			}
			private set
			{
				this._name = value;
			}
		}

		private string _type;

		public string type
		{
			get
			{
				return this._type;
			}
			private set
			{
				this._type = value;
			}
		}

		private double _priority;

		public double priority
		{
			get
			{
				return this._priority;
			}
			private set
			{
				this._priority = value;
			}
		}

		/// <summary>
		/// Private, so _defaultPlugin is the only instance; its priority is fixed at 0.
		/// </summary>
		private DataTransformPlugin()
		{
			this.name = ResourceStrings.LookupString("", 59724);
			this.type = ResourceStrings.LookupString("", 60735);
			this.priority = 0;
		}

		/// <summary>
		/// A null list gives null, a one-element list gives its only name, and any other count,
		/// empty included, throws a ChartException2.
		/// </summary>
		private string GetSingleName(List<string> a)
		{
			if (a == null)
			{
				return null;
			}

			if (ArrayTypeChecks.isArray(a) && a.Count == 1)
			{
				return a[0];
			}

			throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(16),
				new object[] { a });
		}

		/// <summary>
		/// True only when the source has no items, its schema has a null name and it isn't the
		/// collection's default source; transform then leaves the collection unchanged.
		/// </summary>
		private bool IsEmptyUnnamedSource(IItemsDataSource a, IDefaultDataSourceCollection b)
		{
			if (a._items.Count == 0 && a._schema._name == null && a != b._getDefaultDataSource())
			{
				return true;
			}

			return false;
		}

		/// <summary>
		/// No From list, or an empty one, folds every schema field; otherwise From names missing
		/// from the schema are dropped and From's order is kept, e.g. From [Q1, Q5] over fields
		/// [Region, Q1, Q2] gives [Q1].
		/// </summary>
		private List<string> GetFoldFields(FieldDescriptor a, IDataSource2 b)
		{
			List<string> d = a.From;
			List<string> c = b._schema._getFieldNames();
			if (d == null || d.Count == 0)
			{
				return c;
			}

			return ArrayExtensions.filter(d, (string f) => ArrayExtensions.indexOf(c, f) > -1);
		}

		/// <summary>
		/// The key name must be new: a fieldAs equal to an existing field, e.g. "Region", throws
		/// instead of overwriting that column.
		/// </summary>
		private string GetKeyFieldName(FieldDescriptor a, IDataSource2 b)
		{
			string c = a.fieldAs;

			if (ArrayExtensions.AnyMatches(b._schema._getFieldNames(), (string f) => c == f) == false)
			{
				return c;
			}

			throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(77),
				new object[] { c, ResourceStrings.LookupString("", 61975) });
		}

		/// <summary>
		/// The value name is checked against the schema fields plus the key name, so a valueFieldAs
		/// equal to category.fieldAs also throws.
		/// </summary>
		private string GetValueFieldName(SeriesOptions a, IDataSource2 b)
		{
			string c = a.valueFieldAs;

			string d = a.category.fieldAs;

			List<string> e = b._schema._getFieldNames();
			ArrayExtensions.Append(e, d);

			if (ArrayExtensions.AnyMatches(e, (string f) => c == f) == false)
			{
				return c;
			}

			throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(77),
				new object[] { c, ResourceStrings.LookupString("", 59772) });
		}

		/// <summary>
		/// Item {Region: East, Q1: 5, Q2: 7} folded over [Q1, Q2] with key Quarter and value Sales
		/// gives {Region: East, Quarter: Q1, Sales: 5} and {Region: East, Quarter: Q2, Sales: 7};
		/// an empty fold list gives plain copies instead.
		/// </summary>
		private List<object> FoldItems(List<object> a, List<string> b, string c, string d)
		{
			if (b.Count == 0)
			{
				return CopyItems(a, new List<object> { });
			}

			List<object> e = new List<object> { };
			foreach (object f in a)
			{
				foreach (string g in b)
				{
					Dictionary<string, object> h = new Dictionary<string, object> { };
					foreach (string i in HashHelper._getPropertyNames(f, true))
					{
						object n = HashHelper._getPropertyValue(f, i);
						if (ArrayExtensions.indexOf(b, i) != -1)
						{
							// Only the fold field of the current pass writes the key and value;
							// the continue drops every other fold field from this record.
							if (g == i)
							{
								DictionaryExtensions.@set(h, c, i);
								DictionaryExtensions.@set(h, d, n);
							}
							continue;
						}

						DictionaryExtensions.@set(h, i, n);
					}

					// Records that end up with no properties are not added.
					if (HashHelper._getPropertyNames(h, true).Count > 0)
					{
						ArrayExtensions.Append(e, h);
					}

				}
			}

			return e;
		}

		/// <summary>
		/// Appends a property-by-property dictionary copy of each item to b and returns b.
		/// </summary>
		private List<object> CopyItems(List<object> a, List<object> b)
		{
			foreach (object c in a)
			{
				Dictionary<string, object> b1 = new Dictionary<string, object> { };
				foreach (var d in HashHelper._getPropertyNames(c, true))
				{
					DictionaryExtensions.@set(b1, d, HashHelper._getPropertyValue(c, d));
				}

				ArrayExtensions.Append(b, b1);
			}

			return b;
		}

		/// <summary>
		/// A null values list becomes empty; the builder's own date parser is used when it provides
		/// one, otherwise a fallback parser is built from the data set's date formats and the given
		/// parser, and the null index list gives identity order.
		/// </summary>
		private IDataSource2 CreateDataSource(IDataSourceBuilder a, string b, List<object> c, IDateParser d)
		{
			IDataSet e = DataBuilder2._buildData(b, c, null);
			List<object> f = e.values != null ? e.values : new List<object> { };
			IDateStringParser g;
			IDateStringParser m;
			if ((a is IDateStringParserProvider) == false)
			{
				IDateStringParser i = new FallbackDateParser(e.dateFormats, d);
				m = i;
			}
			else
			{
				m = (a as IDateStringParserProvider)._getDateStringParser();
			}

			g = m;
			IDataSchema h = new PropertyMapBuilder()._buildDataSchema(e.Name, f, g);
			return new DataSource(a, h, f, null);
		}

		public static readonly DataTransformPlugin _defaultPlugin = new DataTransformPlugin();

		/// <summary>
		/// Acts only on SeriesOptions over a default data source collection; every field name is
		/// validated before folding, so a name clash throws before anything is added under
		/// outputAs.
		/// </summary>
		public void transform(IDataSourceCollection a, ITransform b, IDateParser c, PluginRegistry d = null)
		{
			if (b is SeriesOptions && a is IDefaultDataSourceCollection)
			{
				IDefaultDataSourceCollection e = (IDefaultDataSourceCollection)a;
				List<string> k;
				string l;
				string m;
				SeriesOptions g = (SeriesOptions)b;
				string a1;
				a1 = GetSingleName(g.names);
				if (a1 != "" || HashHelper._find(e._getDataSources(), (IDataSource2 b1) => a1 == b1._schema._name) != null)
				{
					IDataSource2 h = e._getDataSource(a1);
					if (h is IItemsDataSource == false)
					{
						return;
					}

					IItemsDataSource i = h is IItemsDataSource ? (IItemsDataSource)h : null;
					if (IsEmptyUnnamedSource(i, e))
					{
						return;
					}

					FieldDescriptor j = g.category;
					k = GetFoldFields(j, h);
					l = GetKeyFieldName(j, h);
					m = GetValueFieldName(g, h);
					var o = FoldItems(i._items, k, l, m);
					string n = g.outputAs;
					IDataSource2 p;
					p = CreateDataSource(h._getDataSourceDefinition(), n, o, c);
					e._add(p);
				}

			}
		}

		/// <summary>
		/// Returns itself for either of two looked-up interface names and null for every other
		/// name.
		/// </summary>
		public IInterfaceQueryable queryInterface(string a)
		{
			if (a == ResourceStrings.LookupString("", 62893) || a == ResourceStrings.LookupString("", 57721))
			{
				return this;
			}

			return null;
		}
	}

	internal class DataValueComparer : IComparer2<ChartValue>
	{

		/// <summary>
		/// Nulls sort first, and within a pair of doubles NaN sorts first; other pairs are compared
		/// as strings, as true above false, or as dates; values of different types are ordered by
		/// comparing their type names.
		/// </summary>
		public double _compare(ChartValue a, ChartValue b)
		{
			if (a == null && b == null)
			{
				return 0;
			}

			if (a == null)
			{
				return -1;
			}

			if (b == null)
			{
				return 1;
			}

			if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 60936) && NumberUtil.TypeOf(b) == ResourceStrings.LookupString("", 60936))
			{
				bool c, d;
				c = NumberUtil.isNaN((double)a);
				d = NumberUtil.isNaN((double)b);
				if (c && d)
				{
					return 0;
				}

				if (c)
				{
					return -1;
				}

				if (d)
				{
					return 1;
				}

				// Only the sign is meaningful: 3 against 5 gives -2, which places 3 first.
				return (double)a - (double)b;
			}

			if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 58496) && NumberUtil.TypeOf(b) == ResourceStrings.LookupString("", 58496))
			{
				return StringUtil.localeCompare((string)a, (string)b);
			}

			if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 59463) && NumberUtil.TypeOf(b) == ResourceStrings.LookupString("", 59463))
			{
				if (a == b)
				{
					return 0;
				}

				if (a == (ChartValue)true)
				{
					return 1;
				}

				return -1;
			}

			if (a.Value is ScriptDate && b.Value is ScriptDate)
			{
				return a.valueOf() - b.valueOf();
			}

			if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 60936) && NumberUtil.isNaN(a))
			{
				return -1;
			}

			if (NumberUtil.TypeOf(b) == ResourceStrings.LookupString("", 60936) && NumberUtil.isNaN(b))
			{
				return 1;
			}

			if (NumberUtil.TypeOf(a) != NumberUtil.TypeOf(b))
			{
				return StringUtil.localeCompare(NumberUtil.TypeOf(a), NumberUtil.TypeOf(b));
			}

			return _valueTypeOrder(a) - _valueTypeOrder(b);
		}

		/// <summary>
		/// Maps a value to a rank: one type yields its own number, one yields 0, the true/false
		/// case yields 1 or 0, and dates yield valueOf; any other value throws.
		/// </summary>
		private double _valueTypeOrder(ChartValue a)
		{
			if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 61901))
			{
				return (double)a;
			}

			if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 63624))
			{
				return 0;
			}

			if (NumberUtil.TypeOf(a) == ResourceStrings.LookupString("", 61398))
			{
				return (a == (ChartValue)true ? 1 : 0) > 0 ? 1 : 0;
			}

			if (a.Value is ScriptDate)
			{
				return a.valueOf();
			}

			throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(6),
				new object[] { a });
		}

		public DataValueComparer()
		{

		}

		public static readonly DataValueComparer _defaultDataValueTypeComparer = new DataValueComparer();

	}

	internal class DataValueEqualityProvider : IEquatable<ChartValue>
	{

		/// <summary>
		/// Delegates to ValueConverter2.AreEqual; the list comparer below applies this same
		/// equality to each element.
		/// </summary>
		public bool _equalsWith(ChartValue a, ChartValue b)
		{
			return ValueConverter2.AreEqual(a, b);
		}

		public DataValueEqualityProvider()
		{

		}

		public static readonly DataValueEqualityProvider _dataValueTypeEqualityComparer = new DataValueEqualityProvider();

		public static readonly ListEqualityComparer<ChartValue> _dataValueTypeArrayEqualityComparer = new ListEqualityComparer<ChartValue>(_dataValueTypeEqualityComparer);

	}

	internal class DataValueConverter
	{
		/// <summary>
		/// Null gives ""; true/false values become one of two looked-up strings, dates, numbers and
		/// strings go through their converters, and any other value gives "".
		/// </summary>
		public static string _toString(ChartValue a)
		{
			if (a == null)
			{
				return "";
			}

			if (ValueConverter2.IsSpecialType(a))
			{
				if (ValueConverter2.ToBool(a))
				{
					return ResourceStrings.LookupString("", 58914);
				}

				return ResourceStrings.LookupString("", 60909);
			}

			if (ValueConverter2.IsDateValue(a))
			{
				return ConvertHelper.toString(ValueConverter2.ToDate(a));
			}

			if (ValueConverter2.IsMarkerType(a))
			{
				return NumberExtensions.toString(ValueConverter2.ToNumber(a));
			}

			if (ValueConverter2.IsEmptyType(a))
			{
				return ValueConverter2.ToString2(a);
			}

			return "";
		}

		/// <summary>
		/// Each from/to pair maps null to null; the to-methods also return null, rather than
		/// converting, when the value isn't of the expected kind.
		/// </summary>
		public static ChartValue _fromBoolOrNull(bool? a)
		{
			if (a.HasValue == false)
			{
				return null;
			}

			return ValueConverter2.FromBool(a.Value);
		}

		public static bool? _toBoolOrNull(ChartValue a)
		{
			if (a == null)
			{
				return null;
			}

			if (ValueConverter2.IsSpecialType(a))
			{
				return ValueConverter2.ToBool(a);
			}

			return null;
		}

		public static ChartValue _fromDateOrNull(ScriptDate a)
		{
			if (a == null)
			{
				return null;
			}

			return ValueConverter2.FromDate(a);
		}

		public static ScriptDate _toDateOrNull(ChartValue a)
		{
			if (a == null)
			{
				return null;
			}

			if (ValueConverter2.IsDateValue(a))
			{
				return ValueConverter2.ToDate(a);
			}

			return null;
		}

		public static ChartValue _fromNumberOrNull(double? a)
		{
			if (a.HasValue == false)
			{
				return null;
			}

			return ValueConverter2.FromNumber((double)a);
		}

		public static double? _toNumberOrNull(ChartValue a)
		{
			if (a == null)
			{
				return null;
			}

			if (ValueConverter2.IsMarkerType(a))
			{
				return ValueConverter2.ToNumber(a);
			}

			return null;
		}

		public static ChartValue _fromStringOrNull(string a)
		{
			if (a == null)
			{
				return null;
			}

			return ValueConverter2.FromString(a);
		}

		public static string _toStringOrNull(ChartValue a)
		{
			if (a == null)
			{
				return null;
			}

			if (ValueConverter2.IsEmptyType(a))
			{
				return ValueConverter2.ToString2(a);
			}

			return null;
		}

		/// <summary>
		/// True only for a numeric value whose number is NaN; any other kind of value gives false.
		/// </summary>
		public static bool _isNaN(ChartValue a)
		{
			if (ValueConverter2.IsMarkerType(a))
			{
				if (NumberUtil.isNaN(ValueConverter2.ToNumber(a)))
				{
					return true;
				}
			}

			return false;
		}
	}
}
