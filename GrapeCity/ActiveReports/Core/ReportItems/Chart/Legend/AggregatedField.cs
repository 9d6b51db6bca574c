using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using GrapeCity.ActiveReports.Core.ReportItems.Chart.Legacy.Definition;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayDefinition2
	{
		public string Name
		{
			get { return name; }
			set { name = value; }
		}
		public OverlayType Type
		{
			get { return type; }
			set
			{
				type = value;
				// Assigning Type always overwrites Order: a Fourier trendline gets 1 and every
				// other overlay gets 2. Set Type before Order if a custom Order must survive.
				Order = type == OverlayType.FourierTrendline ? 1 : 2;
			}
		}
		public DisplayType Display
		{
			get { return display; }
			set { display = value; }
		}
		public Style Style
		{
			get { return style; }
			set { style = value; }
		}
		public string Field
		{
			get { return field; }
			set { field = value; }
		}
		public DetailLevel DetailLevel
		{
			get { return detailLevel; }
			set { detailLevel = value; }
		}
		public object Value
		{
			get { return value; }
			set { this.value = value; }
		}
		public string LegendLabel
		{
			get { return legend; }
			set { legend = value; }
		}
		public AxisType Axis
		{
			get { return axis; }
			set { axis = value; }
		}
		public ReferenceLineAggregateType AggregateType
		{
			get { return aggregateType; }
			set { aggregateType = value; }
		}
		public double Start
		{
			get { return start; }
			set { start = value; }
		}
		public double End
		{
			get { return end; }
			set { end = value; }
		}
		public int Order
		{
			get { return order; }
			set { order = value; }
		}
		public int Period
		{
			get { return period; }
			set { period = value; }
		}
		public int ForwardForecastPeriod
		{
			get { return forwardForecastPeriod; }
			set { forwardForecastPeriod = value; }
		}
		public int BackwardForecastPeriod
		{
			get { return backwardForecastPeriod; }
			set { backwardForecastPeriod = value; }
		}
		/// <summary>
		/// Null means no intercept was specified, which is distinct from an intercept of zero.
		/// </summary>
		public double? Intercept
		{
			get { return intercept; }
			set { intercept = value; }
		}

		/// <summary>
		/// A new overlay starts with period 2 and Order 2, which matches what the Type setter gives
		/// any non-Fourier overlay.
		/// </summary>
		private int period = 2;
		private string name = "";
		private Style style = new Style();
		private string field = string.Empty;
		private DetailLevel detailLevel = DetailLevel.Total;
		private OverlayType type;
		private int backwardForecastPeriod;
		private int forwardForecastPeriod;
		private DisplayType display;
		private object value;
		private string legend;
		private double start, end;
		private AxisType axis = AxisType.Y;
		/// <summary>
		/// Reference lines default to the Y axis with an Average aggregate, computed over the total
		/// detail level.
		/// </summary>
		private ReferenceLineAggregateType aggregateType = ReferenceLineAggregateType.Average;
		private double? intercept;
		private int order = 2;
	}

	internal class GaugeNeedle
	{
		public Style Style
		{
			get { return style; }
			set { style = value; }
		}
		public ExpressionInfo End
		{
			get { return end; }
			set { end = value; }
		}
		public Length NeedleWidth
		{
			get { return needleWidth; }
			set { needleWidth = value; }
		}
		public Length NeedlePinWidth
		{
			get { return needlePinWidth; }
			set { needlePinWidth = value; }
		}
		/// <summary>
		/// New needles draw with a black background unless a style is assigned.
		/// </summary>
		private Style style = new Style { BackgroundColor = "Black" };
		/// <summary>
		/// End defaults to an empty-string expression rather than null, so readers can use it
		/// without a null check.
		/// </summary>
		private ExpressionInfo end = ExpressionInfo.EmptyString;
		private Length needleWidth;
		private Length needlePinWidth;
	}

	internal class GaugeLabel
	{
		public Style Style
		{
			get { return style; }
			set { style = value; }
		}
		public Length OffsetX
		{
			get { return offsetX; }
			set { offsetX = value; }
		}
		public Length OffsetY
		{
			get { return offsetY; }
			set { offsetY = value; }
		}
		public ExpressionInfo Text
		{
			get { return text; }
			set { text = value; }
		}
		private Style style = new Style();
		private Length offsetX;
		private Length offsetY;
		private ExpressionInfo text = ExpressionInfo.EmptyString;
	}

	/// <summary>
	/// Structure that contains renderable data items of a chart series.
	/// </summary>
	internal class SeriesDefinition3
	{
		/// <summary>
		/// Values, Details and Texts are read-only references created once per series. Callers edit
		/// their contents instead of replacing them.
		/// </summary>
		public Collection<AggregatedField> Values => _values;
		public AggregatedField.CategorySort Category
		{
			get => _category;
			set => _category = value;
		}
		public Collection<AggregatedField.DetailGrouping> Details => _details;
		public AggregatedField.AggregateSpec Color
		{
			get => _color;
			set => _color = value;
		}
		public AggregatedField.AggregateSpec Shape
		{
			get => _shape;
			set => _shape = value;
		}
		public Collection<AggregatedField.TextSpec> Texts => _texts;
		public AggregatedField.AggregateSpec Size
		{
			get => _size;
			set => _size = value;
		}

		private readonly Collection<AggregatedField> _values = new Collection<AggregatedField>();
		private AggregatedField.CategorySort _category = new AggregatedField.CategorySort();
		private readonly Collection<AggregatedField.DetailGrouping> _details = new Collection<AggregatedField.DetailGrouping>();
		/// <summary>
		/// Color and shape default to a List aggregate, while size keeps the enum's default
		/// aggregate.
		/// </summary>
		private AggregatedField.AggregateSpec _color = new AggregatedField.AggregateSpec { Aggregate = AggregateType.List };
		private AggregatedField.AggregateSpec _shape = new AggregatedField.AggregateSpec { Aggregate = AggregateType.List };
		private readonly Collection<AggregatedField.TextSpec> _texts = new Collection<AggregatedField.TextSpec>();
		private AggregatedField.AggregateSpec _size = new AggregatedField.AggregateSpec();
	}

	/// <summary>
	/// Base class to represent different types of field state in a chart
	/// </summary>
	internal abstract class FieldDefinition
	{
		public enum FieldType
		{
			Simple,
			Complex
		}

		public abstract FieldType Type { get; }

		/// <summary>
		/// Base equality checks only that both objects are field definitions of the same kind.
		/// Derived classes add the comparison of their contents.
		/// </summary>
		public override bool Equals(object obj)
		{
			return IsSameKind(obj as FieldDefinition);
		}

		protected bool IsSameKind(FieldDefinition other)
		{
			return other != null && Type == other.Type;
		}

		/// <summary>
		/// The hash is just the kind, so every simple field shares one hash and every complex field
		/// shares another. This stays consistent with the derived Equals overrides, which never
		/// match across kinds.
		/// </summary>
		public override int GetHashCode()
		{
			return (int)Type;
		}
	}

	/// <summary>
	/// Class that represents simple type of field state in a chart. It uses a list of expressions.
	/// </summary>
	internal class SimpleField : FieldDefinition
	{
		private Collection<FieldItem> _fields;
		private IList<ExpressionInfo> _list;
		private bool _disposed;

		public SimpleField()
		{
			_fields = new Collection<FieldItem>();
			_list = new List<ExpressionInfo>();
		}

		public Collection<FieldItem> Items
		{
			get
			{
				if (_disposed)
					RebuildFields();

				return _fields;
			}
		}

		// FieldDefinition
		public override FieldType Type => FieldType.Simple;

		/// <summary>
		/// Creates new FieldItem objects from the stored expressions, in list order. Any captions
		/// on the previous items are not carried over.
		/// </summary>
		private void RebuildFields()
		{
			Collection<FieldItem> newFields = new Collection<FieldItem>();
			foreach (FieldItem item in _list.Select(item => new FieldItem(item)))
			{
				newFields.Add(item);
			}

			_fields = newFields;
		}

		/// <summary>
		/// Checks for Type and collection equality.
		/// </summary>
		public override bool Equals(object obj)
		{
			return EqualsImpl(obj as SimpleField);
		}

		private bool EqualsImpl(SimpleField other)
		{
			if (!IsSameKind(other))
				return false;

			if (Type != other.Type)
			{
				return false;
			}

			return EqualsImpl(Items, other.Items);
		}

		public override int GetHashCode()
		{
			return base.GetHashCode();
		}

		/// <summary>
		/// The comparison is order-sensitive. The same items in a different order make the fields
		/// unequal.
		/// </summary>
		private static bool EqualsImpl(Collection<FieldItem> left, Collection<FieldItem> right)
		{
			if (left.Count != right.Count)
			{
				return false;
			}

			for (int i = 0; i < left.Count; i++)
			{
				if (!left[i].Equals(right[i]))
				{
					return false;
				}
			}

			return true;
		}
	}

	/// <summary>
	/// Class that represents a complex field state in a chart, keyed by name.
	/// </summary>
	internal class ComplexField : FieldDefinition
	{
		private Dictionary<string, FieldItem> _items;
		private Dictionary<string, ExpressionInfo> _fields;
		private bool _disposed;

		public ComplexField()
		{
			_items = new Dictionary<string, FieldItem>();
			_fields = new Dictionary<string, ExpressionInfo>();
		}

		public Dictionary<string, FieldItem> Items
		{
			get
			{
				if (_disposed)
					RebuildItems();

				return _items;
			}
			// Replacing the dictionary also rebuilds the name-to-expression map, so both views
			// describe the same keys.
			set
			{
				_items = value;
				RebuildFields();
			}
		}

		//FieldDefinition
		public override FieldType Type => FieldType.Complex;

		/// <summary>
		/// Builds a fresh item for each stored expression. Rebuilt items have empty captions,
		/// because only the expressions are kept.
		/// </summary>
		private void RebuildItems()
		{
			Dictionary<string, FieldItem> items = new Dictionary<string, FieldItem>();
			foreach (string key in _fields.Keys)
			{
				items.Add(key, new FieldItem(_fields[key]));
			}

			_items = items;
		}

		/// <summary>
		/// Reads through the Items getter and copies each item's Value into a new expression keyed
		/// by the same name. Keys come from a dictionary, so Add never meets a duplicate.
		/// </summary>
		private void RebuildFields()
		{
			Dictionary<string, ExpressionInfo> fields = new Dictionary<string, ExpressionInfo>();
			foreach (string key in Items.Keys)
			{
				fields.Add(key, ExpressionInfo.FromString((string)Items[key].Value));
			}

			_fields = fields;
		}

		/// <summary>
		/// Checks for Type and collection equality.
		/// </summary>
		public override bool Equals(object obj)
		{
			return EqualsImpl(obj as ComplexField);
		}

		private bool EqualsImpl(ComplexField other)
		{
			if (!IsSameKind(other))
				return false;

			if (Type != other.Type)
			{
				return false;
			}

			return EqualsImpl(Items, other.Items);
		}

		public override int GetHashCode()
		{
			return base.GetHashCode();
		}

		/// <summary>
		/// The comparison ignores order. Both dictionaries must hold the same keys, and each key
		/// must map to an equal item.
		/// </summary>
		private static bool EqualsImpl(Dictionary<string, FieldItem> left, Dictionary<string, FieldItem> right)
		{
			if (left.Count != right.Count)
			{
				return false;
			}

			foreach (KeyValuePair<string, FieldItem> pair in left)
			{
				if (!right.TryGetValue(pair.Key, out FieldItem rightItem))
					return false;

				if (!pair.Value.Equals(rightItem))
					return false;
			}

			return true;
		}
	}

	/// <summary>
	/// Structure to represent a single field item in a field collection.
	/// </summary>
	internal class FieldItem
	{
		private ExpressionInfo _value;
		private string _caption = string.Empty;

		public FieldItem()
		{
		}

		public FieldItem(ExpressionInfo value)
		{
			Value = value;
		}

		public FieldItem(ExpressionInfo value, string caption)
			: this(value)
		{
			Caption = caption;
		}

		public string Caption
		{
			get => _caption;
			set => _caption = value;
		}

		public ExpressionInfo Value
		{
			get => _value;
			set => _value = value;
		}

		public override bool Equals(object obj)
		{
			return Equals(obj as FieldItem);
		}

		/// <summary>
		/// Two items are equal only when their captions match exactly (ordinal, case-sensitive) and
		/// their expressions are equal.
		/// </summary>
		public bool Equals(FieldItem other)
		{
			if (other == null)
				return false;

			if (Caption != other.Caption)
				return false;

			return Value.Equals(other.Value);
		}

		/// <summary>
		/// Caption and expression text are concatenated before hashing. For example, "ab" + "c" and
		/// "a" + "bc" hash alike, which is acceptable for a hash but not for equality.
		/// </summary>
		public override int GetHashCode()
		{
			return (Caption + Value.Expression).GetHashCode();
		}
	}

	/// <summary>
	/// Structure to represent data and rendering options for a single level.
	/// </summary>
	internal class AggregatedField
	{
		private FieldDefinition _field = new SimpleField();
		private AggregateType _aggregate;

		public FieldDefinition Field
		{
			get => _field;
			set => _field = value;
		}

		public AggregateType Aggregate
		{
			get => _aggregate;
			set => _aggregate = value;
		}

		public override bool Equals(object obj)
		{
			return EqualsImpl(obj as AggregatedField);
		}

		private bool EqualsImpl(AggregatedField other)
		{
			if (other == null)
				return false;

			if (Aggregate != other.Aggregate)
				return false;

			return Field.Equals(other.Field);
		}

		public override int GetHashCode()
		{
			// The hash combines the field hash with the aggregate enum value. Equal objects share
			// both, so they hash alike.
			return Field.GetHashCode() ^ (int)Aggregate;
		}

		/// <summary>
		/// Returns flat collection of the field items defined in the Field property.
		/// </summary>
		public IEnumerable<FieldItem> GetFieldItems()
		{
			List<FieldItem> result = new List<FieldItem>();

			switch (Field.Type)
			{
				case FieldDefinition.FieldType.Simple:
					result.AddRange(((SimpleField)Field).Items);
					break;
				case FieldDefinition.FieldType.Complex:
					Dictionary<string, FieldItem>.ValueCollection fields = ((ComplexField)Field).Items.Values;
					result.AddRange(fields);
					break;
			}

			return result.ToArray();
		}

		/// <summary>
		/// Selection of simple field items.
		/// </summary>
		internal class FieldSelection
		{
			public SimpleField Field
			{
				get => _field;
				set => _field = value;
			}

			public FieldItem[] GetFieldItems()
			{
				return Field.Items.ToArray();
			}

			/// <summary>
			/// The exact-type check means a FieldSelection never equals one of its subclasses, even
			/// when the fields match. For this reason every subclass repeats its own Equals.
			/// </summary>
			public override bool Equals(object obj)
			{
				if (obj == null)
				{
					return false;
				}

				if (obj.GetType() != typeof(FieldSelection))
				{
					return false;
				}

				FieldSelection other = (FieldSelection)obj;
				return Field.Equals(other.Field);
			}

			public override int GetHashCode()
			{
				return Field.GetHashCode();
			}

			private SimpleField _field = new SimpleField();
		}

		/// <summary>
		/// Combined structure for the Category group
		/// </summary>
		internal class CategorySort : SortSpec
		{

			public override bool Equals(object obj)
			{
				if (obj == null)
				{
					return false;
				}

				if (obj.GetType() != typeof(CategorySort))
				{
					return false;
				}

				CategorySort other = (CategorySort)obj;
				// SortingField is part of equality but not of the hash. This is allowed, because
				// equal objects still produce equal hashes.
				return Field.Equals(other.Field)
					   && Sort == other.Sort
					   && SortingAggregate == other.SortingAggregate
					   && SortingField == other.SortingField;
			}

			public override int GetHashCode()
			{
				return Field.GetHashCode() ^ (int)Sort ^ (int)SortingAggregate;
			}
		}

		/// <summary>
		/// Commbined structure for a data aggregate
		/// </summary>
		internal class AggregateSpec : FieldSelection
		{
			private AggregateType _aggregate;

			public AggregateType Aggregate
			{
				get => _aggregate;
				set => _aggregate = value;
			}

			public override bool Equals(object obj)
			{
				if (obj == null)
				{
					return false;
				}

				if (obj.GetType() != typeof(AggregateSpec))
				{
					return false;
				}

				AggregateSpec other = (AggregateSpec)obj;
				// Action takes no part in equality or the hash. Two specs that differ only in
				// their action compare as equal.
				return Field.Equals(other.Field)
					   && Aggregate == other.Aggregate;
			}

			public override int GetHashCode()
			{
				return Field.GetHashCode() ^ (int)Aggregate;
			}

			private Action _action = new Action();

			public Action Action
			{
				get => _action;
				set => _action = value;
			}
		}

		/// <summary>
		/// Structure that encapsulates the text data.
		/// </summary>
		internal class TextSpec : AggregateSpec
		{
			private TextEncodingTarget _target;

			public TextEncodingTarget Target
			{
				get => _target;
				set => _target = value;
			}

			public override bool Equals(object obj)
			{
				if (obj == null)
				{
					return false;
				}

				if (obj.GetType() != typeof(TextSpec))
				{
					return false;
				}

				TextSpec other = (TextSpec)obj;
				// Target joins equality and the hash on top of the inherited field and aggregate
				// comparison.
				return Field.Equals(other.Field)
					   && Aggregate == other.Aggregate
					   && Target == other.Target;
			}

			public override int GetHashCode()
			{
				return Field.GetHashCode() ^ (int)Aggregate ^ (int)Target;
			}
		}


		/// <summary>
		/// Structure that adds sorting information for the FieldSelection
		/// </summary>
		/// <remarks>
		/// Used for Category grouping and details.
		/// </remarks>
		internal class SortSpec : FieldSelection
		{
			private SortType _sort;
			private ExpressionInfo _sortingField = ExpressionInfo.EmptyString;
			private AggregateType _sortingAggregate;

			/// <summary>
			/// Sorting type.
			/// </summary>
			public SortType Sort
			{
				get => _sort;
				set => _sort = value;
			}

			/// <summary>
			/// Expression to sort axis items.
			/// </summary>
			public ExpressionInfo SortingField
			{
				get => _sortingField;
				set => _sortingField = value;
			}

			/// <summary>
			/// Aggregate type to sort by.
			/// </summary>
			public AggregateType SortingAggregate
			{
				get => _sortingAggregate;
				set => _sortingAggregate = value;
			}

			public override bool Equals(object obj)
			{
				if (obj == null)
				{
					return false;
				}

				if (obj.GetType() != typeof(SortSpec))
				{
					return false;
				}

				SortSpec other = (SortSpec)obj;
				return Field.Equals(other.Field)
					   && Sort == other.Sort
					   && SortingAggregate == other.SortingAggregate
					   && SortingField == other.SortingField;
			}

			public override int GetHashCode()
			{
				return Field.GetHashCode() ^ (int)Sort ^ (int)SortingAggregate;
			}
		}

		/// <summary>
		/// Sorted detail grouping with its group kind.
		/// </summary>
		internal class DetailGrouping : SortSpec
		{
			private bool _excludeNulls;
			private GroupType _group;

			public bool ExcludeNulls
			{
				get => _excludeNulls;
				set => _excludeNulls = value;
			}

			public GroupType Group
			{
				get => _group;
				set => _group = value;
			}

			public override bool Equals(object obj)
			{
				if (obj == null)
				{
					return false;
				}

				if (obj.GetType() != typeof(DetailGrouping))
				{
					return false;
				}

				DetailGrouping other = (DetailGrouping)obj;
				// ExcludeNulls and SortingField count for equality but not for the hash. Group is
				// included in both.
				return Field.Equals(other.Field)
					   && Sort == other.Sort
					   && SortingAggregate == other.SortingAggregate
					   && SortingField == other.SortingField
					   && ExcludeNulls == other.ExcludeNulls
					   && Group == other.Group;
			}

			public override int GetHashCode()
			{
				return Field.GetHashCode() ^ (int)Sort ^ (int)SortingAggregate ^ (int)Group;
			}

			/// <summary>
			/// Grouping kind for a detail level. None is the default for a new grouping.
			/// </summary>
			public enum GroupType
			{
				None,
				Cluster,
				Stack
			}
		}

	}

	internal static class ChartAxisConverter
	{
		/// <summary>
		/// Converts axis settings to Chart.Definition.Axis.
		/// </summary>
		public static Definition.Axis Convert(AxisSettings axis)
		{
			if (axis == null)
				return null;

			return new Definition.Axis
			{
				AxisLine = axis.AxisLine,
				DateMode = ChartConverter3.ConvertAxisDateMode(axis.DateMode),
				Format = axis.Format,
				Height = axis.Height,
				LabelAngle = axis.LabelAngle,
				LabelRowCount = axis.LabelRowCount,
				Labels = axis.Labels,
				LabelStyle = axis.LabelStyle,
				LineStyle = axis.LineStyle,
				LogBase = axis.LogBase,
				MajorGrid = axis.MajorGrid,
				MajorGridStyle = axis.MajorGridStyle,
				MajorTicks = ChartConverter3.ConvertTickMark(axis.MajorTicks),
				MajorTickSize = axis.MajorTickSize,
				MajorTickStyle = axis.MajorTickStyle,
				MajorUnit = axis.MajorUnit,
				Max = axis.Max,
				MaxHeight = axis.MaxHeight,
				MaxWidth = axis.MaxWidth,
				Min = axis.Min,
				MinorGrid = axis.MinorGrid,
				MinorGridStyle = axis.MinorGridStyle,
				MinorTicks = ChartConverter3.ConvertTickMark(axis.MinorTicks),
				MinorTickSize = axis.MinorTickSize,
				MinorTickStyle = axis.MinorTickStyle,
				MinorUnit = axis.MinorUnit,
				Origin = axis.Origin,
				OverlappingLabels = axis.OverlappingLabels == OverlappingLabelType.Overlap
					? Definition.AxisOverlappingLabels.Overlap
					: Definition.AxisOverlappingLabels.Default,
				Plots = axis.Plots,
				Position = ChartConverter3.ConvertAxisPosition(axis.Position),
				Reversed = axis.Reversed,
				Scale = ChartConverter3.ConvertValueScaleType(axis.Scale),
				Title = axis.Title,
				TitleStyle = axis.TitleStyle,
				Type = axis.Type == DataType.Integer ? Definition.AxisType.Integer : Definition.AxisType.Number,
				Width = axis.Width
			};
		}
	}
}
