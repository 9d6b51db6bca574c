/*
 * Declares contracts for cartesian series and their point views; for series shapes that draw and
 * hit-test area pieces and curve segments; for callback-based loading; for value access and
 * comparison; for JSON reading, writing and schema description; and for cloning, disposal and
 * interface querying. Traversal methods take a visitor delegate plus a context value constrained
 * to IHitItem, so the caller passes its own state through every visited point, piece or segment.
 * Reading JSON goes through IJsonConverter over System.Text.Json elements, controlled by a
 * conversion config. Writing goes through IJsonWriter, driven by converter writers and by a
 * serializer provider that also supplies the settings.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System.Collections.Generic;
	using System.Text.Json;
	using GrapeCity.DataVisualization.Options;
	
	/// <summary>
	/// A single point view takes part in rendering, hit testing, hover, selection, legend color,
	/// shape, size and lightness, animation, annotation and shape drawing. It adds only the getter
	/// and setter for its coordinate value.
	/// </summary>
	internal interface IChartPointView : IPointView, IPointView2, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IAdornerView, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, ILegendColorAccessor, ILegendShapeAccessor, ILegendSizeAccessor, ILegendLightnessAccessor, ILegendBackgroundColorAccessor, IRuleActionSetter, IAnimatable, IAnnotatable, IAnnotationTarget, IHitTestable3, IAnnotationHost, IPlotDefinitionProvider, IBoundable, IBoundingRectangleProvider, IEvaluationContext, ITokenValueProvider, IIdentifierResolver, ITemplateFormatter, ISwapAxesProvider, IAxisModeProvider, ICurvePointView, IPointCoordinates, IShapeView, IUpdateAnimatedView, ICachedShapeView, IScaleAnimatedView, IRippleSymbolView, DefaultShapeSource, IRectShape, IShapeDrawer, IStyleProvider
	{
		void _setCoordinateValue(IPoint2 value);
		IPoint2 _getCoordinateValue();
	}
	
	internal interface ICartesianSeriesView : ISeriesView, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, ICoordinateSystemLayout, IHoverable, ISelectionView, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, IAnnotatable, IAnnotationTarget, IAnnotationHost, ISelectableView, ISwapAxesProvider, IAxisModeProvider
	{
		SeriesData _getCartesianSeriesDataModel();
		CartesianGroupView _getCartesianGroupView();
		List<IPointView> _getCartesianPointViews();
		/// <summary>
		/// Visits each cartesian point view and passes the caller's context along. TContext must
		/// implement IHitItem.
		/// </summary>
		void _traverseCartesianPointView<TContext>(Handler2<IPointView, TContext> handler, TContext context) where TContext : IHitItem;
		string valueDefinition { get;
		}
		List<IPointView> _filterPointViews();
		List<IPointView> _viewportPointViews();
		bool _canAppendPointView();
		/// <summary>
		/// Receives two point views and reports whether the series treats them as connected.
		/// </summary>
		bool _getConnectedStatus(IPointView first, IPointView second);
		string _getIdentityContent();
		int _index();
		/// <summary>
		/// Nullable, so a series can leave the choice to show symbols unset instead of forcing true
		/// or false.
		/// </summary>
		bool? _symbols();
		IColorRangeScale _getGradientColorScale();
		void _setGradientColorScale(IColorRangeScale scale);
	}

	internal interface ILineSeriesOptions : IStyleColorHolder
	{
		LineAspect lineAspect { get; set; }
	}
	internal interface IPointLinkedView : IEqualityChecker<IPointLinkedView>
	{
		IPointView Previous { get; }
		IPointView Next { get; }
	}

	internal interface IAreaSeriesShape : ISeriesShape
	{
		void _traverseAreaPiece<TContext>(PieceVisitor<AreaShapeBase, TContext> visitor, TContext context) where TContext : IHitItem;
		/// <summary>
		/// Renders from an explicit list of area pieces rather than from the shape's own state, so
		/// the caller decides which pieces get drawn.
		/// </summary>
		void _renderSeriesGraphicShape(IChartRenderer renderer, IRenderContext context, List<AreaShapeBase> pieces);
		AreaShapeBuilderBase _getAreaShapeSegmentedLineBuilder();
	}

	internal interface ICurveSeriesShape : ISeriesShape
	{
		void _traverseCurveSegment<TContext>(CurveSegmentTraverser<IPointLayoutB, TContext> traverser, TContext context) where TContext : IHitItem;
		/// <summary>
		/// Takes the same approach as the area shape, but renders from a list of curve segment
		/// layouts.
		/// </summary>
		void _renderSeriesGraphicShape(IChartRenderer renderer, IRenderContext context, List<IPointLayoutB> segments);
	}

	internal interface ISeriesShape
	{
		void _drawSeriesShape(IChartRenderer renderer, IRenderContext context);
		bool _seriesShapeContains(IPoint2 point);
	}

	internal interface IPointsTraversal
	{
		void _traversePoint<TContext>(PointAction<IPointCoordinates, TContext> action, TContext context) where TContext : IHitItem;
		double _getPointsLength();
	}

	internal delegate void LoadCompletedHandler(ILoadable loadable);
	internal delegate void WaitCompletedHandler(IWaitableLoader loader);

	internal interface ILoadable
	{
		bool _isCompleted();
		/// <summary>
		/// Load receives a callback typed to take the loadable itself, so the handler can tell
		/// which loadable raised it.
		/// </summary>
		void Load(LoadCompletedHandler handler);
	}
	
	internal interface IWaitableLoader
	{
		bool completed { get; }
		void Load(ILoadable loadable);
		/// <summary>
		/// Load receives loadables to track, and Wait receives a handler typed to take the loader.
		/// completed reports the state the wait depends on.
		/// </summary>
		void Wait(WaitCompletedHandler handler);
	}

	internal interface IValueAccessor<T0>
	{
		T0 _getValue(object target);
		void _setValue(object target, T0 value);
	}
	internal interface IComparer2<T0>
	{
		/// <summary>
		/// Returns a double rather than the int that System.Collections.Generic.IComparer uses.
		/// </summary>
		double _compare(T0 x, T0 y);
	}
	/// <summary>
	/// This is a separate type from System.IEquatable&lt;T&gt;. It compares two arguments passed
	/// in, instead of comparing the current instance with another.
	/// </summary>
	internal interface IEquatable<T0>
	{
		bool _equalsWith(T0 x, T0 y);
	}
	internal interface IEqualityChecker<T0>
	{
		/// <summary>
		/// Compares the current instance with another of the same type. Many contracts here inherit
		/// it for structural comparison.
		/// </summary>
		bool equalsWith(T0 other);
	}

	internal delegate void IndexedAction<T0>(T0 item, int index);
	internal delegate void NamedAction<T0>(T0 item, string name);

	internal interface IJsonConversionConfig
	{
		/// <summary>
		/// Strict mode is nullable, so a config can leave it unset. _isIgnored has a setter and can
		/// be changed during conversion.
		/// </summary>
		bool? _strictMode { get; }
		
		bool _isIgnored { get; set; }
	}

	internal interface IJsonConverter<T0>
	{
		/// <summary>
		/// _canConvert and _fromJson take the same element and config, so a caller can check first
		/// and then convert.
		/// </summary>
		bool _canConvert(JsonElement element, IJsonConversionConfig config);
		T0 _fromJson(JsonElement element, IJsonConversionConfig config);
	}


	internal interface IAllOfSchema : JsonSchemaDescription
	{
		List<JsonSchemaDescription> allOf { get; }
	}
	internal interface IAnyOfSchema : JsonSchemaDescription
	{
		List<JsonSchemaDescription> anyOf { get; }
	}
	internal interface IArraySchema : JsonSchemaDescription
	{
		string ItemType { get; }
		List<JsonSchemaDescription> items { get; }
		/// <summary>
		/// The item bounds are nullable doubles, and null means that side is unbounded.
		/// </summary>
		double? minItems { get; }
		double? maxItems { get; }
	}
	internal interface IBooleanSchema : JsonSchemaDescription
	{
		string SchemaType { get; }
	}
	internal interface INullSchema : JsonSchemaDescription
	{
		string SchemaType { get; }
	}
	internal interface INumberSchema : JsonSchemaDescription
	{
		string SchemaType { get; }
		double? minimum { get; }
		double? maximum { get; }
		/// <summary>
		/// Here the exclusive bounds are flags that modify minimum and maximum, as in older JSON
		/// Schema drafts, rather than numeric bounds of their own.
		/// </summary>
		bool exclusiveMinimum { get; }
		bool exclusiveMaximum { get; }
	}
	internal interface INumericEnumSchema : JsonSchemaDescription
	{
		string SchemaType { get; }
		List<double> enumValues { get; }
	}
	internal interface IObjectSchema : JsonSchemaDescription
	{
		string SchemaType { get; }
		List<string> @required { get; }
	}
	internal interface IReferenceSchema : JsonSchemaDescription
	{
		string reference { get; }
	}
	internal interface IStringEnumSchema : JsonSchemaDescription
	{
		string SchemaType { get; }
		List<string> enumValues { get; }
	}
	internal interface IStringSchema : JsonSchemaDescription
	{
		string SchemaType { get; }
		string pattern { get; }
	}

	internal interface ISchemaDescribable
	{
		JsonSchemaDescription _getJsonSchemaDescription();
	}
	internal interface ICloneable<T0>
	{
		T0 clone();
	}
	internal interface ICloner<T0>
	{
		T0 _cloneOf(T0 source);
	}
	internal interface IDisposableResource
	{
		/// <summary>
		/// Lowercase dispose is not System.IDisposable, so a using statement cannot release these
		/// objects, and dispose must be called explicitly.
		/// </summary>
		void dispose();
	}

	internal interface IPredicate<T0>
	{
		bool predicate(T0 item);
	}

	internal interface IInterfaceQueryable
	{
		/// <summary>
		/// Looks up a capability by string name and returns another IInterfaceQueryable. Many view
		/// and provider interfaces in this namespace inherit this contract.
		/// </summary>
		IInterfaceQueryable queryInterface(string name);
	}

	internal interface IJsonSerializer
	{
		void _serialize(IJsonWriter writer, object value);
	}
	internal interface IJsonSerializerProvider
	{
		IJsonSerializerSettings _getJsonSerializerSettings();
		IJsonSerializer _getJsonSerializer();
	}
	internal interface IJsonConverterWriter
	{
		bool _canConvert(object value);
		/// <summary>
		/// The writer receives the provider, so a converter can reach the serializer and its
		/// settings while writing nested values.
		/// </summary>
		void _writeJson(IJsonWriter writer, object value, IJsonSerializerProvider provider);
	}

	internal interface IJsonSerializerSettings
	{
		bool _getIgnoreNullValues();
		bool _getIgnoreReadOnlyFields();
		bool _getIgnoreReadOnlyProperties();
		bool _getIncludeFields();
	}

	internal interface IJsonWriter : IDisposableResource
	{
		void _writeName(string name);
		void _writeValue(object value);
		/// <summary>
		/// Start and end calls for objects and arrays come in pairs, with names and values written
		/// between them.
		/// </summary>
		void _writeStartObject();
		void _writeEndObject();
		void _writeStartArray();
		void _writeEndArray();
	}

	internal delegate bool Matcher<T0>(T0 item);
	
}
