/*
 * Builds the legend symbol definitions for a chart and supplies the concrete box and dash symbols.
 * SymbolTable takes a list of option entries and a list of available definitions. Entries whose
 * SymbolType is not 1 go into a plain list addressed by index or type, and entries whose
 * SymbolType is not 0 become wrappers matched by data value, so any other SymbolType value lands
 * in both lists. Each entry's definition is parsed from its shape's content string, falling back
 * to a lookup by shape name. Definitions create StyledSymbol subclasses, which apply their style
 * and then draw between beginTransform and restoreTransform.
 */
using System;

using System.Collections.Generic;

using System.Runtime.CompilerServices;

using GrapeCity.DataVisualization.Chart;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SymbolTable : ISymbolDefinitionCollection
	{
		private readonly IImageInfoProvider _imageInfoProvider;

		private List<ISymbolDefinition> _symbolDefinitions;

		private List<ISymbolWithDataDefinition> _symbolWithDataDefinitions;

		/// <summary>
		/// When options is null, the given definitions list reference is stored as the plain list
		/// and the value-bound list stays empty; otherwise both lists are built from the options,
		/// in option order.
		/// </summary>
		public SymbolTable(List<AcjOptions> options, List<ISymbolDefinition> definitions, IImageInfoProvider imageInfoProvider)
		{
			symbolDefinitions = new List<ISymbolDefinition>();
			_imageInfoProvider = imageInfoProvider;
			symbolWithDataDefinitions = new List<ISymbolWithDataDefinition>();
			if (options == null)
			{
				symbolDefinitions = definitions;
				return;
			}
			symbolDefinitions = BuildSymbolDefinitions(options, definitions);
			symbolWithDataDefinitions = BuildSymbolWithDataDefinitions(options, definitions);
		}

		public List<ISymbolDefinition> symbolDefinitions
		{
			get
			{
				return _symbolDefinitions;
			}
			private set
			{
				_symbolDefinitions = value;
			}
		}

		public List<ISymbolWithDataDefinition> symbolWithDataDefinitions
		{
			get
			{
				return _symbolWithDataDefinitions;
			}
			private set
			{
				_symbolWithDataDefinitions = value;
			}
		}

		/// <summary>
		/// The index wraps around the list, so with 3 definitions an index of 7 gives 7 % 3 = 1.
		/// The empty check returns null instead of computing a remainder by zero, which for a
		/// double would be NaN.
		/// </summary>
		public ISymbolDefinition getSymbolDefinitionWithIndex(double index)
		{
			if (symbolDefinitions.Count == 0)
			{
				return null;
			}
			return ArrayExtensions.Get<ISymbolDefinition>(symbolDefinitions, index % symbolDefinitions.Count);
		}

		/// <summary>
		/// Joins the plain definitions with the value-bound entries and returns the first whose
		/// Type equals name, so a plain definition wins over a value-bound one with the same type.
		/// </summary>
		public ISymbolDefinition getSymbolDefinitionWithName(string name)
		{
			List<ISymbolDefinition> list = ArrayExtensions.concat<ISymbolDefinition>(symbolDefinitions, ArrayExtensions.asArray<ISymbolDefinition>(symbolWithDataDefinitions));
			return FindByType(list, name);
		}

		/// <summary>
		/// Scans the wrappers in option order and returns the definition of the first one whose
		/// configured data matches the value; returns null when none match or when the table was
		/// built without options.
		/// </summary>
		public ISymbolDefinition getSymbolDefinitionWithValue(ChartValue value)
		{
			foreach (ISymbolWithDataDefinition current in symbolWithDataDefinitions)
			{
				if (ChartStyleConverter._isDataEqualsConfigData(value, current.value))
				{
					return current.symbolDefinition;
				}
			}
			return null;
		}

		/// <summary>
		/// Compares types with ordinal string equality and returns the first match; the first of
		/// any duplicates wins.
		/// </summary>
		private ISymbolDefinition FindByType(List<ISymbolDefinition> definitions, string type)
		{
			foreach (ISymbolDefinition current in definitions)
			{
				if (current.Type == type)
				{
					return current;
				}
			}
			return null;
		}

		/// <summary>
		/// Null entries and SymbolType 1 entries are skipped, and entries that resolve to null are
		/// dropped, so a position in the result need not match the entry's position in options;
		/// index lookups depend on this compacted order.
		/// </summary>
		private List<ISymbolDefinition> BuildSymbolDefinitions(List<AcjOptions> options, List<ISymbolDefinition> definitions)
		{
			List<ISymbolDefinition> list = new List<ISymbolDefinition>();
			foreach (AcjOptions item in options)
			{
				if (item == null)
				{
					continue;
				}
				if ((int)item.SymbolType == 1)
				{
					continue;
				}
				ISymbolDefinition definition = ResolveSymbolDefinition(item, definitions);
				if (definition != null)
				{
					ArrayExtensions.Append<ISymbolDefinition>(list, new ISymbolDefinition[] { definition });
				}
			}
			return list;
		}

		/// <summary>
		/// Skips null entries and SymbolType 0 entries, then pairs each remaining entry's Data with
		/// its resolved definition; unresolved entries are dropped.
		/// </summary>
		private List<ISymbolWithDataDefinition> BuildSymbolWithDataDefinitions(List<AcjOptions> options, List<ISymbolDefinition> definitions)
		{
			List<ISymbolWithDataDefinition> list = new List<ISymbolWithDataDefinition>();
			foreach (AcjOptions item in options)
			{
				if (item == null || item.SymbolType == 0)
				{
					continue;
				}
				ISymbolDefinition definition = ResolveSymbolDefinition(item, definitions);
				if (definition != null)
				{
					ArrayExtensions.Append<ISymbolWithDataDefinition>(list, new ISymbolWithDataDefinition[] { new ChartSymbolWrapper(item.Data, definition) });
				}
			}
			return list;
		}

		/// <summary>
		/// Inline content is tried first; only when it is null, empty, or produces no definition is
		/// the shape name looked up among the given definitions. An exception thrown while parsing
		/// content propagates instead of falling back. A missing shape gives null.
		/// </summary>
		private ISymbolDefinition ResolveSymbolDefinition(AcjOptions option, List<ISymbolDefinition> definitions)
		{
			DataShape shape = option.shape;
			if (shape == null)
			{
				return null;
			}
			ISymbolDefinition definition = null;
			if (shape.content != null && shape.content != "")
			{
				definition = CreateSymbolDefinition(shape.Name, shape.content);
			}
			if (definition == null && shape.Name != null)
			{
				definition = FindByType(definitions, shape.Name);
			}
			return definition;
		}

		/// <summary>
		/// The trimmed content must match the looked-up pattern: group 1 selects the symbol kind
		/// and group 2 holds its payload. A non-matching string throws with the content as
		/// argument. One kind builds a path from the payload and throws if no path results. Another
		/// kind asks the image provider, returning null when no image is found so the caller can
		/// fall back to the name. Any other kind returns null.
		/// </summary>
		private ISymbolDefinition CreateSymbolDefinition(string name, string content)
		{
			if (content == null)
			{
				return null;
			}
			content = StringUtil.Trim(content);
			JsRegExp regex = new JsRegExp(ResourceStrings.LookupString("", 59440), "");
			MatchResult match = regex.Exec(content);
			if (match == null)
			{
				throw new ErrorMessageException((ErrorCode)EmbeddedArrays.GetInt(16), new object[] { content });
			}
			string kind = ArrayExtensions.Get<string>(match, 1);
			string value = ArrayExtensions.Get<string>(match, 2);
			if (kind == ResourceStrings.LookupString("", 62243))
			{
				IPath path = PathBuilder2._defaultPathBuilder._buildPathFromExpression(value);
				if (path == null)
				{
					throw new ChartException2((ErrorCode)EmbeddedArrays.GetInt(24), new object[] { value });
				}
				return new PathSymbol(name, path);
			}
			if (kind == ResourceStrings.LookupString("", 59535))
			{
				IImageInfo imageInfo = _imageInfoProvider.getImageInfo(value);
				if (imageInfo != null)
				{
					return new ImageSymbolDefinition(name, imageInfo);
				}
				return null;
			}
			return null;
		}
	}

	internal class BuiltinSymbolBuilderSet : PluginModelResolver<ISymbolDefinitionBuilder>
	{
		private static BuiltinSymbolBuilderSet _defaultInstance;

		public const string _pluginType = "Symbol";

		/// <summary>
		/// Synchronized on a static method locks on the type, so concurrent first calls create only
		/// one instance; it starts with an empty builder list.
		/// </summary>
		[MethodImpl(MethodImplOptions.Synchronized)]
		public static BuiltinSymbolBuilderSet _defaultBuildinSymbolDefinitionBuilders()
		{
			if (_defaultInstance == null)
			{
				_defaultInstance = new BuiltinSymbolBuilderSet(new List<ISymbolDefinitionBuilder>(), ResourceStrings.LookupString("", 63125));
			}
			return _defaultInstance;
		}

		public BuiltinSymbolBuilderSet(List<ISymbolDefinitionBuilder> builders, string pluginType) : base(builders, pluginType)
		{
		}

		/// <summary>
		/// Accepts only plugins that themselves implement ISymbolDefinitionBuilder; any other
		/// plugin yields null.
		/// </summary>
		protected override ISymbolDefinitionBuilder CreateModel(IPluginInfo plugin)
		{
			if (plugin is ISymbolDefinitionBuilder builder)
			{
				return builder;
			}
			return null;
		}

		/// <summary>
		/// Builds one definition per builder in the order ResolveOptions returns, skipping builders
		/// that return null.
		/// </summary>
		public List<ISymbolDefinition> _symbolDefinitions(List<IPlugin> plugins, PluginRegistry registry = null)
		{
			List<ISymbolDefinition> list = new List<ISymbolDefinition>();
			foreach (OrderedOption<ISymbolDefinitionBuilder> option in ResolveOptions(plugins, registry))
			{
				ISymbolDefinition definition = option.Item.buildSymbolDefinition();
				if (definition != null)
				{
					ArrayExtensions.Append<ISymbolDefinition>(list, new ISymbolDefinition[] { definition });
				}
			}
			return list;
		}
	}

	internal abstract class StyledSymbol : ISymbol
	{
		private IStyle2 _style;

		private ITransformMatrix _matrix;

		protected readonly IRectangle clipShape;

		public IStyle2 style
		{
			get
			{
				return _style;
			}
			private set
			{
				_style = value;
			}
		}

		public ITransformMatrix matrix
		{
			get
			{
				return _matrix;
			}
			set
			{
				_matrix = value;
			}
		}

		public StyledSymbol(IStyle2 style, ITransformMatrix matrix, IRectangle clipShape)
		{
			this.style = style;
			this.clipShape = clipShape;
			this.matrix = matrix;
		}

		/// <summary>
		/// Only applies the style to the renderer; subclasses call it after beginTransform and
		/// before drawing, so the shape is drawn with this style.
		/// </summary>
		public virtual void render(IChartRenderer renderer, IRenderContext context)
		{
			StyleBuilder._applyStyle(renderer, style);
		}

		/// <summary>
		/// Hit-testing uses the clip rectangle, which the definitions set to the symbol bounds, not
		/// the drawn shape; without a clip rectangle nothing is hit.
		/// </summary>
		public virtual bool contains(IPoint2 point)
		{
			if (clipShape != null)
			{
				return clipShape.contains(point);
			}
			return false;
		}
	}

	internal class BoxSymbol : StyledSymbol, IBoxSymbolSet, ISymbol
	{
		private IRotatedRectShape _box;

		public IRotatedRectShape Box
		{
			get
			{
				return _box;
			}
			private set
			{
				_box = value;
			}
		}

		public BoxSymbol(IRotatedRectShape box, IStyle2 style, ITransformMatrix matrix, IRectangle clipShape) : base(style, matrix, clipShape)
		{
			Box = box;
		}

		/// <summary>
		/// Converts the box's center and size to a top-left corner: a center of (10, 20) with size
		/// 8 by 4 draws a rectangle at (6, 18) sized 8 by 4. The matrix carries any rotation.
		/// </summary>
		public override void render(IChartRenderer renderer, IRenderContext context)
		{
			renderer.beginTransform();
			base.render(renderer, context);
			renderer.drawRect(Box.center.x - Box.size.width / 2.0, Box.center.y - Box.size.height / 2.0, Box.size.width, Box.size.height, null, matrix);
			renderer.restoreTransform();
		}
	}

	internal class BoxSymbolDefinition : ISymbolDefinition
	{
		private string _type;

		public string Type
		{
			get
			{
				return _type;
			}
			private set
			{
				_type = value;
			}
		}

		public BoxSymbolDefinition()
		{
			Type = ResourceStrings.LookupString("", 62063);
		}

		/// <summary>
		/// Starts from a style with stroke width 1.0 and merges the given style into it. A rotation
		/// in degrees becomes radians around the bounds center, so 90 becomes π/2; with no rotation
		/// the matrix stays null and the box is drawn unrotated.
		/// </summary>
		public ISymbol createSymbol(IRectangle bounds, IStyle2 style, double? rotation = null, SymbolLayout? layout = null)
		{
			RotatedRectangle shape = new RotatedRectangle(bounds.center.x, bounds.center.y, bounds.width, bounds.height, EmbeddedArrays.GetDouble(0));
			IStyle2 symbolStyle = StyleBuilder._buildStyle(null, null, null, null, 1.0, null, null);
			StyleBuilder._applyAllStyle(symbolStyle, style);
			ITransformMatrix matrix = null;
			if (rotation.HasValue)
			{
				matrix = new Matrix2D(null);
				matrix.rotate(rotation.Value * MathHelper.PI / 180.0, bounds.center);
			}
			return new BoxSymbol(shape, symbolStyle, matrix, bounds);
		}
	}

	internal class BoxSymbolBuilder : ISymbolDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		private string _name;

		private string _type;

		private double _priority;

		public BoxSymbolBuilder()
		{
			name = ResourceStrings.LookupString("", 63152);
			priority = EmbeddedArrays.GetDouble(28);
			type = ResourceStrings.LookupString("", 61683);
		}

		public ISymbolDefinition buildSymbolDefinition()
		{
			return new BoxSymbolDefinition();
		}

		public string name
		{
			get
			{
				return _name;
			}
			private set
			{
				_name = value;
			}
		}

		public string type
		{
			get
			{
				return _type;
			}
			private set
			{
				_type = value;
			}
		}

		public double priority
		{
			get
			{
				return _priority;
			}
			private set
			{
				_priority = value;
			}
		}

		/// <summary>
		/// Returns the builder itself for either of two interface names and null for any other
		/// name.
		/// </summary>
		public IInterfaceQueryable queryInterface(string interfaceName)
		{
			if (interfaceName == ResourceStrings.LookupString("", 62764) || interfaceName == ResourceStrings.LookupString("", 62718))
			{
				return this;
			}
			return null;
		}

		/// <summary>
		/// Shared instance, created once when the class is initialized.
		/// </summary>
		public static readonly BoxSymbolBuilder _boxSymbolDefinitionBuilder = new BoxSymbolBuilder();
	}

	internal class DashSymbol : StyledSymbol, IDashSymbolSet, ISymbol
	{
		private IPolylineShape2 _dash;

		public IPolylineShape2 Dash
		{
			get
			{
				return _dash;
			}
			private set
			{
				_dash = value;
			}
		}

		public DashSymbol(IPolylineShape2 dash, IStyle2 style, ITransformMatrix matrix, IRectangle clipShape) : base(style, matrix, clipShape)
		{
			Dash = dash;
		}

		/// <summary>
		/// Draws only the first two points as one line; with fewer than two points nothing is
		/// drawn, though the style is still applied.
		/// </summary>
		public override void render(IChartRenderer renderer, IRenderContext context)
		{
			renderer.beginTransform();
			base.render(renderer, context);
			if (Dash.points.Count >= 2)
			{
				IPoint2 start = ArrayExtensions.Get<IPoint2>(Dash.points, 0);
				IPoint2 end = ArrayExtensions.Get<IPoint2>(Dash.points, 1);
				renderer.drawLine(start.x, start.y, end.x, end.y, null, matrix);
			}
			renderer.restoreTransform();
		}
	}

	internal class DashSymbolDefinition : ISymbolDefinition
	{
		private string _type;

		public string Type
		{
			get
			{
				return _type;
			}
			private set
			{
				_type = value;
			}
		}

		public DashSymbolDefinition()
		{
			Type = ResourceStrings.LookupString("", 58766);
		}

		/// <summary>
		/// Starts from a style with stroke width 2.0 and a looked-up value, then merges the given
		/// style. The dash is a horizontal segment through the bounds center, offset each way by
		/// width times one factor: for width 20 centered at x = 50 with factor f it runs from 50 −
		/// 20f to 50 + 20f. The polyline's width comes from the merged style's stroke width.
		/// </summary>
		public ISymbol createSymbol(IRectangle bounds, IStyle2 style, double? rotation = null, SymbolLayout? layout = null)
		{
			IStyle2 symbolStyle = StyleBuilder._buildStyle(null, null, null, null, 2.0, ResourceStrings.LookupString("", 61454), null);
			StyleBuilder._applyAllStyle(symbolStyle, style);
			List<IPoint2> points = new List<IPoint2>();
			ArrayExtensions.Append<IPoint2>(points, new IPoint2[] { GeometryFactory.buildPoint(bounds.center.x - bounds.width * EmbeddedArrays.GetDouble(27), bounds.center.y) });
			ArrayExtensions.Append<IPoint2>(points, new IPoint2[] { GeometryFactory.buildPoint(bounds.center.x + bounds.width * EmbeddedArrays.GetDouble(27), bounds.center.y) });
			PolylineShape shape = new PolylineShape(points, symbolStyle.strokeWidth);
			ITransformMatrix matrix = null;
			if (rotation.HasValue)
			{
				matrix = new Matrix2D(null);
				matrix.rotate(rotation.Value * MathHelper.PI / 180.0, bounds.center);
			}
			return new DashSymbol(shape, symbolStyle, matrix, bounds);
		}
	}
}
