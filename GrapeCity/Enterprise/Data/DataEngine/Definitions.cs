using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Runtime.Serialization;
using GrapeCity.ActiveReports.Core.Data.DataEngine.Functions;
using GrapeCity.Enterprise.Data.Expressions;
using static GrapeCity.ActiveReports.Core.Data.DataEngine.Functions.ArrayHelpers;

namespace GrapeCity.Enterprise.Data.DataEngine
{
	/// <summary>
	/// Provides the data engine definition infrastructure.
	/// </summary>
	public static class Definitions
	{
		/// <summary>
		/// Filter operator.
		/// </summary>
		public enum FilterOperator
		{
			/// <summary>
			/// Indicates left field value and right value must be equal.
			/// </summary>
			Equal,

			/// <summary>
			/// Indicates that governed field value should contain at least one of the values.
			/// </summary>
			Like,

			/// <summary>
			/// Indicates left field value and right value must not be equal.
			/// </summary>
			NotEqual,

			/// <summary>
			/// Indicates left field value must be greater than the right value.
			/// </summary>
			GreaterThan,

			/// <summary>
			/// Indicates left field value must be greater than or equal to the right value.
			/// </summary>
			GreaterThanOrEqual,

			/// <summary>
			/// Indicates left field value must be less than right value.
			/// </summary>
			LessThan,

			/// <summary>
			/// Indicates left field value must be less than or equal to the right value.
			/// </summary>
			LessThanOrEqual,

			/// <summary>
			/// WINDOWS ONLY. Indicates that Tablix should display top K values in this group.
			/// </summary>
			TopN,

			/// <summary>
			/// WINDOWS ONLY. Indicates that Tablix should display bottom K values in this group.
			/// </summary>
			BottomN,

			/// <summary>
			/// WINDOWS ONLY. Indicates that Tablix should display top percent K values in this group.
			/// </summary>
			TopPercent,

			/// <summary>
			/// WINDOWS ONLY. Indicates that Tablix should display bottom percent K values in this group.
			/// </summary>
			BottomPercent,

			/// <summary>
			/// Indicates that filtered field value must be equal to one of the values.
			/// </summary>
			In,

			/// <summary>
			/// Indicates that filtered field value must be fit between low and high values inclusive.
			/// </summary>
			Between,

			/// <summary>
			/// Indicates that filtered field value must not fit between low and high values exclusive.
			/// </summary>
			NotBetween,

			/// <summary>
			/// Indicates that filtered field value must not contain any of the values.
			/// </summary>
			NotLike,

			/// <summary>
			/// Indicates that filtered field value must be fit between low and high values exclusive.
			/// </summary>
			BetweenExclusive,
		}

		/// <summary>
		/// Sort direction.
		/// </summary>
		public enum SortDirection
		{
			/// <summary>
			/// Sort direction is ascending.
			/// </summary>
			Ascending,

			/// <summary>
			/// Sort direction is descending.
			/// </summary>
			Descending,
		}

		/// <summary>
		/// Defines a filter.
		/// </summary>
		public sealed class Filter : IEquatable<Filter>
		{
			/// <summary>
			/// Defines a new <see cref="Filter"/>.
			/// </summary>
			/// <param name="expression">the filtered field.</param>
			/// <param name="op">An <see cref="FilterOperator"/> value</param>
			/// <param name="values">Filter operator. For operators that require multiple values, multiple filters should be defined, but only once parameter scope should be passed in</param>
			public Filter(ExpressionInfo expression, FilterOperator op, ExpressionInfo[] values)
			{
				// A null expression is rejected here, so equality and hashing can call Expression
				// without checking for null.
				if (expression == null)
				{
					throw new ArgumentNullException("expression");
				}

				// An empty values array counts as missing, so every filter has at least one
				// right-hand value, even for operators that take several.
				if (values == null || values.Length == 0)
				{
					throw new ArgumentNullException("values");
				}

				Expression = expression;
				Op = op;
				Values = values;
			}

			/// <summary>
			/// The left side expression
			/// </summary>
			public readonly ExpressionInfo Expression;

			/// <summary>
			/// The filter operator.
			/// </summary>
			public readonly FilterOperator Op;

			/// <summary>
			/// The expressions used to matching that value.
			/// </summary>
			public readonly ExpressionInfo[] Values;

			/// <inheritdoc />
			public bool Equals(Filter other)
			{
				// Equality covers the expression, the operator and each value in order, so the
				// same values in a different order make a different filter.
				if (other == null)
				{
					return false;
				}

				return Equals(Expression, other.Expression)
				       && Op == other.Op
				       && ArrEq(Values, other.Values);
			}

			/// <inheritdoc />
			public override bool Equals(object other)
			{
				return Equals(other as Filter);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				// XOR of the parts means filters with equal expressions and equal value sets but
				// with operators whose codes differ only in low bits can still collide; equality,
				// not the hash, tells them apart.
				return Expression.GetHashCode()
				       ^ ((int)Op)
				       ^ EvalHashCode(Values);
			}
		}

		/// <summary>
		/// Defines a sort order.
		/// </summary>
		public sealed class Sort : IEquatable<Sort>
		{
			/// <summary>
			/// Defines a new <see cref="Sort"/>.
			/// </summary>
			/// <param name="expression">sorting expression</param>
			/// <param name="direction">sorting direction</param>
			public Sort(ExpressionInfo expression, SortDirection direction)
			{
				// The hash code reads Expression directly, so a null expression must never get
				// past this check.
				if (expression == null)
				{
					throw new ArgumentNullException("expression");
				}

				Expression = expression;
				Direction = direction;
			}

			/// <summary>
			/// The sort direction.
			/// </summary>
			public SortDirection Direction { get; private set; }

			/// <summary>
			/// The sort expression.
			/// </summary>
			public ExpressionInfo Expression { get; private set; }

			/// <inheritdoc />
			public bool Equals(Sort other)
			{
				if (other == null)
				{
					return false;
				}

				// Direction is an enum, so this Equals boxes both values and compares them by
				// value.
				return Equals(Expression, other.Expression)
				       && Equals(Direction, other.Direction);
			}

			/// <inheritdoc />
			public override bool Equals(object obj)
			{
				return Equals(obj as Sort);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				// XOR with the direction code: Ascending is 0, so an ascending sort hashes the
				// same as its bare expression.
				return Expression.GetHashCode()
				       ^ (int)Direction;
			}
		}

		/// <summary>
		/// Defines a group expression and filters
		/// </summary>
		public sealed class Group : IEquatable<Group>
		{
			/// <summary>
			/// An empty group that be applied to all records
			/// </summary>
			public static readonly Group Empty = new Group(null, null, null);

			/// <summary>
			/// Defines a new <see cref="Group"/>.
			/// </summary>
			/// <param name="name">The name of the group</param>
			/// <param name="groupExpressions">
			/// Group expression, null/empty if you want to group by all field (in particular, the detail
			/// element passed to the function <see cref="RegionBase.SetData" />)
			/// </param>
			/// <param name="filters">
			/// The filters to apply on every record to decide if a record need to group onto a specified
			/// bucket
			/// </param>
			/// <param name="parent">Group expression that specifies this group's parent.</param>
			public Group(string name, ExpressionInfo[] groupExpressions, Filter[] filters, ExpressionInfo parent = null)
			{
				// Null inputs become an empty name and empty arrays, so equality, hashing and the
				// serialization checks never see null here.
				Name = name ?? string.Empty;
				GroupExpressions = groupExpressions ?? new ExpressionInfo[0];
				Filters = filters ?? new Filter[0];
				// Parent is the only member left nullable; ParentEquals and the hash treat null
				// and empty as the same.
				Parent = parent;
			}

			/// <summary>
			/// The name of the group
			/// </summary>
			public readonly string Name;

			/// <summary>
			/// The expressions records are grouped by
			/// </summary>
			public readonly ExpressionInfo[] GroupExpressions;

			/// <summary>
			/// The filters applied to every record of the group
			/// </summary>
			public readonly Filter[] Filters;

			/// <summary>
			/// Group expression that specifies this group's parent
			/// </summary>
			public readonly ExpressionInfo Parent;

			/// <summary>
			/// Null and empty parents count as equal, so a group built without a parent matches one
			/// given an empty parent expression.
			/// </summary>
			private static bool ParentEquals(ExpressionInfo parent, ExpressionInfo otherParent)
			{
				if (parent.IsNullOrEmpty() && otherParent.IsNullOrEmpty())
				{
					return true;
				}

				return Equals(parent, otherParent);
			}

			#region Equal

			/// <inheritdoc />
			public override bool Equals(object obj)
			{
				return Equals(obj as Group);
			}

			/// <inheritdoc />
			public bool Equals(Group other)
			{
				if (other == null)
				{
					return false;
				}

				return Equals(Name, other.Name)
				       && ArrEq(GroupExpressions, other.GroupExpressions)
				       && ArrEq(Filters, other.Filters)
				       && ParentEquals(Parent, other.Parent);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				// A null or empty parent adds 0, which keeps the hash consistent with ParentEquals
				// treating them as equal.
				return Name.GetHashCode()
				       ^ EvalHashCode(GroupExpressions)
				       ^ EvalHashCode(Filters)
				       ^ (Parent.IsNullOrEmpty()
					       ? 0
					       : Parent.GetHashCode());
			}

			#endregion

			#region JSON

			/// <summary>Determines if GroupExpressions must be serialized.</summary>
			/// <returns><see langword="true" /> if GroupExpressions must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeGroupExpressions()
			{
				// An empty array is left out of the output; the constructor turns a missing value
				// back into an empty array, so nothing is lost.
				return GroupExpressions.Length > 0;
			}

			/// <summary>Determines if Filters must be serialized.</summary>
			/// <returns><see langword="true" /> if Filters must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeFilters()
			{
				return Filters.Length > 0;
			}

			/// <summary>Determines if Parent must be serialized.</summary>
			/// <returns><see langword="true" /> if Parent must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeParent()
			{
				return !Parent.IsNullOrEmpty();
			}

			#endregion
		}

		/// <summary>
		/// Defines a content
		/// </summary>
		public sealed class Content : IEquatable<Content>
		{
			/// <summary>
			/// An empty content, which have fields and detail records itself, and have no children regions
			/// </summary>
			public static readonly Content Empty =
				new Content(Enumerable.Empty<ExpressionInfo>(), Enumerable.Empty<Region>());

			/// <summary>
			/// Defines a <see cref="Content"/>.
			/// </summary>
			/// <param name="fields">Fields to be retrieved</param>
			/// <param name="regions">The regions nested in this content</param>
			public Content(IEnumerable<ExpressionInfo> fields, IEnumerable<Region> regions = null)
			{
				// The public constructor copies both sequences into new arrays, so later changes
				// to the caller's collections do not reach this content.
				Fields = fields?.ToArray() ?? new ExpressionInfo[0];
				Regions = regions?.ToArray() ?? new Region[0];
			}

			/// <summary>
			/// Defines a <see cref="Content"/>.
			/// </summary>
			/// <param name="fields">Fields to be retrieved</param>
			/// <param name="regions">The regions nested in this content</param>
			internal Content(ExpressionInfo[] fields, Region[] regions = null)
			{
				// The internal constructor keeps the given fields array as it is and does not
				// replace null, so callers must pass a non-null array or the Length checks will
				// throw.
				Fields = fields;
				Regions = regions ?? new Region[0];
			}

			/// <summary>
			/// The fields to be retrieved
			/// </summary>
			public readonly ExpressionInfo[] Fields;

			/// <summary>
			/// The regions nested in this content
			/// </summary>
			public readonly Region[] Regions;

			/// <summary>
			/// Check if the content is empty and can be ignored.
			/// </summary>
			[IgnoreDataMember]
			public bool IsEmpty => Fields.Length == 0 && Regions.Length == 0;

			/// <inheritdoc />
			public bool Equals(Content other)
			{
				if (other == null)
				{
					return false;
				}

				return ArrEq(Fields, other.Fields) && ArrEq(Regions, other.Regions);
			}

			/// <summary>
			/// Unlike Equals, regions are compared with their own IsApplicable rule, which checks
			/// only type, name and content and ignores filters.
			/// </summary>
			internal bool IsApplicable(Content other)
			{
				if (other == null)
				{
					return false;
				}

				return ArrIsApplicable(Fields, other.Fields) && ArrIsApplicable(Regions, other.Regions);
			}

			/// <inheritdoc />
			public override bool Equals(object obj)
			{
				return Equals(obj as Content);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				// Both parts are combined with XOR, so swapping the same hash between Fields and
				// Regions gives the same value; Equals still separates them.
				return EvalHashCode(Fields)
				       ^ EvalHashCode(Regions);
			}

			#region JSON

			/// <summary>Determines if Fields must be serialized.</summary>
			/// <returns><see langword="true" /> if Fields must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeFields()
			{
				return Fields.Length > 0;
			}

			/// <summary>Determines if Regions must be serialized.</summary>
			/// <returns><see langword="true" /> if Regions must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeRegions()
			{
				return Regions.Length > 0;
			}

			#endregion
		}

		/// <summary>
		/// Defines a region
		/// </summary>
		public abstract class Region : IEquatable<Region>, IApplicable<Region>
		{
			/// <summary>
			/// Defines a new region
			/// </summary>
			/// <param name="name">name of the region</param>
			/// <param name="filters">filters attached to this region to filter records from parent region</param>
			/// <param name="content"><see cref="Content"/> to be retrieved for this region</param>
			protected Region(string name, IEnumerable<Filter> filters, Content content)
			{
				// Name may stay null; equality uses string.Equals and the hash substitutes an
				// empty string, so a null name and an empty name hash alike but are not equal.
				Name = name;
				Content = content ?? Content.Empty;
				// The filters are copied into a new array, so the region does not share the
				// caller's collection.
				Filters = (filters ?? Enumerable.Empty<Filter>()).ToArray();
			}

			/// <summary>
			/// The name of this region
			/// </summary>
			public readonly string Name;

			/// <summary>
			/// The content for this region.
			/// </summary>
			public readonly Content Content;

			/// <summary>
			/// The filter to apply to the records of its parent first before raising <see cref="RegionBase.BeforeSetData" />
			/// event.
			/// </summary>
			public readonly Filter[] Filters;

			/// <inheritdoc />
			public bool Equals(Region other)
			{
				// Equality goes through the virtual PropertiesEquals so each subclass adds its own
				// members to the comparison.
				return PropertiesEquals(other);
			}

			/// <inheritdoc />
			public bool IsApplicable(Region other)
			{
				if (other == null)
				{
					return false;
				}

				// The exact runtime type must match, so a List and a Tablix with the same name and
				// content are never applicable to each other.
				if (GetType() != other.GetType())
				{
					return false;
				}

				// Filters are left out here on purpose of the rule: a region is applicable when
				// its type, name and content fit, whatever its filters.
				return string.Equals(Name, other.Name) && Content.IsApplicable(other.Content);
			}

			/// <summary>
			/// Check if the properties equals to the other region
			/// </summary>
			protected virtual bool PropertiesEquals(Region other)
			{
				if (other == null)
				{
					return false;
				}

				// The type check comes before any subclass cast, which lets overrides cast other
				// to their own type after calling the base.
				if (GetType() != other.GetType())
				{
					return false;
				}

				return string.Equals(Name, other.Name)
				       && Content.Equals(other.Content)
				       && ArrEq(Filters, other.Filters);
			}

			#region Equal

			/// <inheritdoc />
			public override bool Equals(object obj)
			{
				return Equals(obj as Region);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				return (Name ?? string.Empty).GetHashCode()
				       ^ Content.GetHashCode()
				       ^ EvalHashCode(Filters);
			}

			#endregion

			#region JSON

			/// <summary>Determines if Content must be serialized.</summary>
			/// <returns><see langword="true" /> if Content must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeContent()
			{
				// Content is never null after construction (null becomes Content.Empty), so only
				// emptiness decides serialization.
				return !Content.IsEmpty;
			}

			/// <summary>Determines if Filters must be serialized.</summary>
			/// <returns><see langword="true" /> if Filters must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeFilters()
			{
				return Filters.Length > 0;
			}

			#endregion
		}

		/// <summary>
		/// Defines a simplest form of region, which includes subregion as content and record retrieval.
		/// </summary>
		public sealed class SimpleRegion : Region, IEquatable<SimpleRegion>
		{
			/// <summary>
			/// Defines a new <see cref="SimpleRegion"/>
			/// </summary>
			/// <param name="name">The name of this region</param>
			/// <param name="filters">Filters used by this region</param>
			/// <param name="content"><see cref="Content"/> retrieved by this region</param>
			public SimpleRegion(string name, IEnumerable<Filter> filters, Content content)
				: base(name, filters, content)
			{
			}

			/// <inheritdoc />
			public bool Equals(SimpleRegion other)
			{
				return base.Equals(other);
			}
		}

		/// <summary>
		/// Defines a dataset region.
		/// </summary>
		public sealed class DataSet : Region, IEquatable<DataSet>
		{
			/// <summary>
			/// Defines a new <see cref="DataSet"/> region.
			/// </summary>
			/// <param name="name">name of the dataset</param>
			/// <param name="filters">filters to be applied</param>
			/// <param name="content">content to be retrieved</param>
			/// <param name="fieldNames">field names, needed if <see cref="Content"/> is empty, otherwise it's Content.Fields</param>
			/// <param name="parameters">pass in to database engine</param>
			public DataSet(string name, IEnumerable<Filter> filters, Content content,
				string[] fieldNames = null, IEnumerable<Parameter> parameters = null)
				: base(name, filters, content)
			{
				// FieldNames may stay null; equality accepts two nulls and the hash adds 0 for
				// null.
				FieldNames = fieldNames;
				Parameters = (parameters ?? Enumerable.Empty<Parameter>()).ToArray();
			}

			/// <summary>
			/// WINDOWS ONLY. The field name provide to database engine only. Used to prevent analyze fields in user defined query.
			/// Can safely set to null in other report designers.
			/// </summary>
			public readonly string[] FieldNames;

			/// <summary>
			/// WINDOWS ONLY. The parameters provide to database engine only. Used in query in conjunct with FieldNames.
			/// Can safely set to null in other report designers.
			/// </summary>
			public readonly Parameter[] Parameters;

			/// <inheritdoc />
			public bool Equals(DataSet other)
			{
				return base.Equals(other);
			}

			/// <inheritdoc />
			protected override bool PropertiesEquals(Region other)
			{
				// The cast is valid only because the base call already returned false for a null
				// or a different type.
				return base.PropertiesEquals(other)
				       && ArrEq(FieldNames, ((DataSet)other).FieldNames)
				       && ArrEq(Parameters, ((DataSet)other).Parameters);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				return base.GetHashCode()
				       ^ (FieldNames != null ? EvalHashCode(FieldNames) : 0)
				       ^ EvalHashCode(Parameters);
			}
		}

		/// <summary>
		/// Defines a list that presents a group and sort with an optional header
		/// </summary>
		public sealed class List : Region, IEquatable<List>
		{
			/// <summary>
			/// Defines a new <see cref="List"/>.
			/// </summary>
			/// <param name="name">The name of this region</param>
			/// <param name="content">The <see cref="Content"/> retrieved by this region</param>
			/// <param name="filters">The filters applied to this region</param>
			/// <param name="group">The <see cref="Group"/> used to group incoming detail records</param>
			/// <param name="sort">Sort order within the group</param>
			/// <param name="groupContent">The <see cref="Content"/> retrieved for the current group</param>
			/// <param name="handleEmptyGroups">Whether empty groups should be returned</param>
			public List(string name, Content content, IEnumerable<Filter> filters, Group group,
				IEnumerable<Sort> sort, Content groupContent, bool handleEmptyGroups = false)
				: base(name, filters, content)
			{
				// Group is stored as given and may be null; PropertiesEquals compares it with
				// the static Equals.
				Group = group;
				Sort = (sort ?? new Sort[0]).ToArray();
				GroupContent = groupContent ?? Content.Empty;
				HandleEmptyGroups = handleEmptyGroups;
			}

			/// <summary>
			/// Defines a new <see cref="List"/> without group, sort and group content.
			/// </summary>
			/// <param name="name">name of the List</param>
			/// <param name="content">content to be retrieved</param>
			/// <param name="filters">filters to be applied</param>
			public List(string name, Content content, IEnumerable<Filter> filters)
				: base(name, filters, content)
			{
				Sort = new Sort[0];
				GroupContent = Content.Empty;
			}

			/// <summary>
			/// The group used for this list
			/// </summary>
			[DataMember(EmitDefaultValue = true)]
			public readonly Group Group;

			/// <summary>
			/// The sorts used for detail records when processing this list
			/// </summary>
			public readonly Sort[] Sort;

			/// <summary>
			/// The content used when the list displays into a group
			/// </summary>
			public readonly Content GroupContent;

			/// <summary>
			/// Pass true if empty groups should be returned from engine. 
			/// Do nothing if there are no differences between groups.
			/// </summary>
			public readonly bool HandleEmptyGroups;

			/// <inheritdoc />
			public bool Equals(List other)
			{
				return base.Equals(other);
			}

			/// <inheritdoc />
			protected override bool PropertiesEquals(Region other)
			{
				if (!base.PropertiesEquals(other))
				{
					return false;
				}

				var o = (List)other;
				// Sort is compared in order, so the same keys in another order make a different
				// list.
				return Equals(Group, o.Group)
				       && ArrayHelpers.SequenceEquals(Sort, o.Sort)
				       && GroupContent.Equals(o.GroupContent);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				// Group may be null, so it falls back to 0; the other parts fall back to 0 too
				// if null.
				return base.GetHashCode()
				       ^ (Group?.GetHashCode() ?? 0)
				       ^ (Sort != null ? EvalHashCode(Sort) : 0)
				       ^ (GroupContent?.GetHashCode() ?? 0);
			}

			#region JSON

			/// <summary>Determines if Sort must be serialized.</summary>
			/// <returns><see langword="true" /> if Sort must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeSort()
			{
				// The short constructor sets Sort to an empty array, so Length is always readable.
				return Sort.Length > 0;
			}

			/// <summary>Determines if GroupContent must be serialized.</summary>
			/// <returns><see langword="true" /> if GroupContent must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeGroupContent()
			{
				return GroupContent != null && !GroupContent.IsEmpty;
			}

			#endregion
		}

		/// <summary>
		/// Defines a member used for rows or columns of a <see cref="Definitions.Tablix"/>.
		/// </summary>
		public sealed class TablixMember : IEquatable<TablixMember>
		{
			/// <summary>
			/// Defines a new <see cref="TablixMember"/>.
			/// </summary>
			/// <param name="group"><see cref="Group"/> used to organize incoming detail records</param>
			/// <param name="sort">Sort order used for individual detail records within the group</param>
			/// <param name="header">Content retrieved for this group</param>
			/// <param name="members">Sub-members in this members</param>
			public TablixMember(Group group, IEnumerable<Sort> sort, Content header, IEnumerable<TablixMember> members)
			{
				// Group may be null; equality uses the static Equals and the hash adds 0, so a
				// member without a group is still valid.
				Group = group;
				Sort = (sort ?? new Sort[0]).ToArray();
				Header = header ?? Content.Empty;
				// The sub-members are copied into an array, so the tree is fixed once built and
				// equality can recurse through ArrEq.
				Members = (members ?? new TablixMember[0]).ToArray();
			}

			/// <summary>
			/// The group used to organize incoming detail records
			/// </summary>
			[DataMember(EmitDefaultValue = true)]
			public readonly Group Group;

			/// <summary>
			/// The Sort order used for individual detail records within the group
			/// </summary>
			public readonly Sort[] Sort;

			/// <summary>
			/// The header content retrieved by this region.
			/// </summary>
			public readonly Content Header;

			/// <summary>
			/// The <see cref="TablixMember"/>s nested in this group
			/// </summary>
			public readonly TablixMember[] Members;

			#region Equal

			/// <inheritdoc />
			public bool Equals(TablixMember other)
			{
				if (other == null)
				{
					return false;
				}

				// Equality recurses through the whole subtree of members, so comparing large row
				// or column hierarchies costs time in proportion to their size.
				return Equals(Group, other.Group)
				       && ArrEq(Sort, other.Sort)
				       && Equals(Header, other.Header)
				       && ArrEq(Members, other.Members);
			}

			/// <inheritdoc />
			public override bool Equals(object obj)
			{
				return Equals(obj as TablixMember);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				return (Group?.GetHashCode() ?? 0)
				       ^ EvalHashCode(Sort)
				       ^ Header.GetHashCode()
				       ^ EvalHashCode(Members);
			}

			#endregion

			#region JSON

			/// <summary>Determines if Sort must be serialized.</summary>
			/// <returns><see langword="true" /> if Sort must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeSort()
			{
				return Sort.Length > 0;
			}

			/// <summary>Determines if Header must be serialized.</summary>
			/// <returns><see langword="true" /> if Header must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeHeader()
			{
				return !Header.IsEmpty;
			}

			/// <summary>Determines if Members must be serialized.</summary>
			/// <returns><see langword="true" /> if Members must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeMembers()
			{
				return Members.Length > 0;
			}

			#endregion
		}

		/// <summary>
		/// Defines a row overriding content for different columns.
		/// </summary>
		public sealed class TablixRow : IEquatable<TablixRow>
		{
			/// <summary>
			/// Defines a new <see cref="TablixRow"/>.
			/// </summary>
			/// <param name="cells">The cells of this row</param>
			public TablixRow(IEnumerable<Content> cells)
			{
				// Cells may be fewer than the body width; the missing columns keep the content
				// they would otherwise have.
				Cells = (cells ?? Enumerable.Empty<Content>()).ToArray();
			}

			/// <summary>
			/// Cells overridden in this row. Can be shorter than the width of body.
			/// </summary>
			public readonly Content[] Cells;

			#region Equal

			/// <inheritdoc />
			public bool Equals(TablixRow other)
			{
				return other != null && ArrEq(Cells, other.Cells);
			}

			/// <inheritdoc />
			public override bool Equals(object obj)
			{
				return Equals(obj as TablixRow);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				return EvalHashCode(Cells);
			}

			#endregion

			#region JSON

			/// <summary>Determines if Cells must be serialized.</summary>
			/// <returns><see langword="true" /> if Cells must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeCells()
			{
				return Cells.Length > 0;
			}

			#endregion
		}

		/// <summary>
		/// Defines a table like region, which includes column and row groups
		/// </summary>
		public sealed class Tablix : Region, IEquatable<Tablix>
		{
			/// <summary>
			/// Defines a new <see cref="Tablix"/>.
			/// </summary>
			/// <param name="name">name of this tablix region</param>
			/// <param name="filters">filters applied to this region relative to its parent</param>
			/// <param name="columnMembers">Definition of column members</param>
			/// <param name="rowMembers">Definition of row members</param>
			/// <param name="content">Content to be retrieved for this region</param>
			/// <param name="body">The body content</param>
			/// <param name="sorts">Additional sort performed within generated cells</param>
			public Tablix(string name, IEnumerable<Filter> filters, IEnumerable<TablixMember> columnMembers,
				IEnumerable<TablixMember> rowMembers, Content content, IEnumerable<TablixRow> body,
				IEnumerable<Sort> sorts = null)
				: base(name, filters, content)
			{
				// Null collections become empty arrays, so equality, hashing and the serialization
				// checks can read Length directly.
				ColumnMembers = (columnMembers ?? new TablixMember[0]).ToArray();
				RowMembers = (rowMembers ?? new TablixMember[0]).ToArray();
				Body = (body ?? new TablixRow[0]).ToArray();
				Sorts = (sorts ?? new Sort[0]).ToArray();
			}

			/// <summary>
			/// Members used in columns
			/// </summary>
			public readonly TablixMember[] ColumnMembers;

			/// <summary>
			/// Members used in rows.
			/// </summary>
			public readonly TablixMember[] RowMembers;

			/// <summary>
			/// The rows of the body content.
			/// </summary>
			public readonly TablixRow[] Body;

			/// <summary>
			/// Additional sorts performed within the generated cells.
			/// </summary>
			public readonly Sort[] Sorts;

			/// <inheritdoc />
			public bool Equals(Tablix other)
			{
				return base.Equals(other);
			}

			/// <inheritdoc />
			protected override bool PropertiesEquals(Region other)
			{
				if (!base.PropertiesEquals(other))
				{
					return false;
				}

				var o = (Tablix)other;
				return ArrEq(ColumnMembers, o.ColumnMembers)
				       && ArrEq(RowMembers, o.RowMembers)
				       && ArrEq(Body, o.Body)
				       && ArrEq(Sorts, o.Sorts);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				// ColumnMembers and RowMembers are combined with XOR, so swapping rows and columns
				// gives the same hash; PropertiesEquals still tells them apart.
				return base.GetHashCode()
				       ^ EvalHashCode(ColumnMembers)
				       ^ EvalHashCode(RowMembers)
				       ^ EvalHashCode(Body)
				       ^ EvalHashCode(Sorts);
			}

			#region JSON

			/// <summary>Determines if ColumnMembers must be serialized.</summary>
			/// <returns><see langword="true" /> if ColumnMembers must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeColumnMembers()
			{
				return ColumnMembers.Length > 0;
			}

			/// <summary>Determines if RowMembers must be serialized.</summary>
			/// <returns><see langword="true" /> if RowMembers must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeRowMembers()
			{
				return RowMembers.Length > 0;
			}

			/// <summary>Determines if Body must be serialized.</summary>
			/// <returns><see langword="true" /> if Body must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeBody()
			{
				return Body.Length > 0;
			}

			#endregion
		}



		/// <summary>
		/// Define a top level region
		/// </summary>
		public sealed class Report : Region, IEquatable<Report>
		{
			/// <summary>
			/// Defines a new <see cref="Report"/>
			/// </summary>
			/// <param name="name">The name of the Report</param>
			/// <param name="content">The content of the report</param>
			public Report(string name, Content content)
				: base(name, Enumerable.Empty<Filter>(), content)
			{
			}

			/// <summary>
			/// Defines a new <see cref="Report"/> with the default name.
			/// </summary>
			/// <param name="content">The content of the report</param>
			public Report(Content content) : this("report", content) { }

			/// <inheritdoc />
			public bool Equals(Report other)
			{
				return base.Equals(other);
			}
		}

		/// <summary>
		/// Defines a parameter pass to the dataset and subreports
		/// </summary>
		public sealed class Parameter : IEquatable<Parameter>
		{
			/// <summary>
			/// Defines a new <see cref="Parameter"/>.
			/// </summary>
			/// <param name="name">Name of the parameter</param>
			/// <param name="value">Value of the parameter</param>
			public Parameter(string name, ExpressionInfo value)
			{
				// An empty name is rejected as well as null, and the error is reported as
				// ArgumentNullException in both cases.
				if (string.IsNullOrEmpty(name))
				{
					throw new ArgumentNullException("name");
				}

				Name = name;
				// Value may be null; equality and hashing allow for that.
				Value = value;
			}

			/// <summary>
			/// The name of the parameter
			/// </summary>
			public readonly string Name;

			/// <summary>
			/// The value of the parameter
			/// </summary>
			public readonly ExpressionInfo Value;

			#region Equal

			/// <inheritdoc />
			public bool Equals(Parameter other)
			{
				return other != null
				       && Equals(Name, other.Name)
				       && Equals(Value, other.Value);
			}

			/// <inheritdoc />
			public override bool Equals(object obj)
			{
				return Equals(obj as Parameter);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				return Name.GetHashCode()
				       ^ (Value != null
					       ? Value.GetHashCode()
					       : 0);
			}

			#endregion
		}

		/// <summary>
		/// Defines a subreport
		/// </summary>
		public sealed class Subreport : Region, IEquatable<Subreport>
		{
			/// <summary>
			/// Defines a new <see cref="Subreport"/> retrieving the given fields.
			/// </summary>
			/// <param name="name">name of the sub report</param>
			/// <param name="report"><see cref="Report"/> attached to this region</param>
			/// <param name="parameters">Parameters passed to the sub report</param>
			/// <param name="fields">Fields to be retrieved and passed to the subreport</param>
			public Subreport(string name, Report report, IEnumerable<Parameter> parameters, IEnumerable<ExpressionInfo> fields)
				: this(name, report, parameters, new Content(fields))
			{
			}

			/// <summary>
			/// Defines a new <see cref="Subreport"/>.
			/// </summary>
			/// <param name="name">name of the sub report</param>
			/// <param name="report"><see cref="Report"/> attached to this region</param>
			/// <param name="parameters">Parameters passed to the sub report</param>
			/// <param name="content">Content to be retrieved by this region</param>
			public Subreport(string name, Report report, IEnumerable<Parameter> parameters, Content content)
				: base(name, Enumerable.Empty<Filter>(), content)
			{
				// The report is required because equality and hashing call Report.Equals and
				// Report.GetHashCode directly.
				if (report == null)
				{
					throw new ArgumentNullException("report");
				}

				Report = report;
				Parameters = (parameters ?? Enumerable.Empty<Parameter>()).ToArray();
			}

			/// <summary>
			/// The report defined for this subreport region
			/// </summary>
			public readonly Report Report;

			/// <summary>
			/// The parameter passed to the subreport
			/// </summary>
			public readonly Parameter[] Parameters;

			/// <inheritdoc />
			public bool Equals(Subreport other)
			{
				return base.Equals(other);
			}

			/// <inheritdoc />
			protected override bool PropertiesEquals(Region other)
			{
				if (!base.PropertiesEquals(other))
				{
					return false;
				}

				var o = (Subreport)other;
				// The cast is valid because the base call has already checked that the types
				// match.
				return Report.Equals(o.Report) && ArrEq(Parameters, o.Parameters);
			}

			/// <inheritdoc />
			public override int GetHashCode()
			{
				return base.GetHashCode()
				       ^ Report.GetHashCode()
				       ^ EvalHashCode(Parameters);
			}

			#region JSON

			/// <summary>Determines if Parameters must be serialized.</summary>
			/// <returns><see langword="true" /> if Parameters must be serialized, otherwise <see langword="false" />.</returns>
			[EditorBrowsable(EditorBrowsableState.Never)]
			public bool ShouldSerializeParameters()
			{
				return Parameters.Length > 0;
			}

			#endregion
		}
	}
}
