/*
 * Turns chart options into annotation overlays for bar, line, scatter and area cartesian plots,
 * then lays out, draws, hit-tests and lists those annotations in the legend. A plugin's
 * _buildOverlayDefinition checks the plot kind and option type and wraps the option in an overlay
 * definition. The definition's overlays create one annotation view per group coordinate or per
 * point view, and its legend builder makes at most one legend symbol item from the annotation
 * label. The shape classes size themselves in LayoutAttachment, then draw in RenderContent and
 * hit-test in _contains from the same box.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	using System;
	using System.Collections.Generic;

	/// <summary>
	/// Plugin whose overlay definitions are PieOverlayBuilder instances; name and type are the same
	/// looked-up string, and priority comes from an embedded constant.
	/// </summary>
	internal class SeriesOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		public string name
		{
			get { return _name; }
			private set { _name = value; }
		}
		public string type
		{
			get { return _type; }
			private set { _type = value; }
		}
		public double priority
		{
			get { return _priority; }
			private set { _priority = value; }
		}

		/// <summary>
		/// Shared instance, created once by the static constructor below.
		/// </summary>
		public static readonly SeriesOverlayPlugin _defaultPlugin;
		private string _name;
		private string _type;
		private double _priority;

		public SeriesOverlayPlugin()
		{
			name = ResourceStrings.LookupString("СѶД", 63701);
			priority = EmbeddedArrays.GetDouble(0);
			type = ResourceStrings.LookupString("СѶД", 63701);
		}
		/// <summary>
		/// Returns null unless the plot passes one of the four cartesian checks and the option is
		/// an IRotatedLabel, or an IStyled whose type matches the looked-up string. IRotatedLabel
		/// is tested first, so an option implementing both is used directly rather than rebuilt.
		/// </summary>
		public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition a, IChartOption b, IPlugin c)
		{
			if (PlotDefinitionChecks._isBarCartesianPlotDefinition(a) || PlotDefinitionChecks._isLineCartesianPlotDefinition(a) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(a) ||
				PlotDefinitionChecks._isAreaCartesianPlotDefinition(a))
			{
				if (b is IRotatedLabel d)
				{
					return new PieOverlayBuilder(a, d);
				}
				else if (b is IStyled e && e.type == ResourceStrings.LookupString("СѶД", 58005))
				{
					// Strict mode is forwarded only when the option implements IStrictModeOption;
					// otherwise SizeOptions3 receives null.
					bool? strictMode = e is IStrictModeOption ? (e as IStrictModeOption)._strictMode : (bool?)null;
					return new PieOverlayBuilder(a, new SizeOptions3(b.option(), strictMode));
				}
			}
			return null;
		}
		/// <summary>
		/// Capability lookup by string: returns this plugin for either of two looked-up names and
		/// null for any other name.
		/// </summary>
		public IInterfaceQueryable queryInterface(string a)
		{
			if (a == ResourceStrings.LookupString("СѶД", 61579) || a == ResourceStrings.LookupString("СѶД", 58242))
			{
				return this;
			}
			return null;
		}
		static SeriesOverlayPlugin()
		{
			_defaultPlugin = new SeriesOverlayPlugin();
		}
	}

	/// <summary>
	/// Legend builder that accepts only annotation overlay views; any other overlay contributes no
	/// legend items and gets null.
	/// </summary>
	internal class AnnotationLegendItemsBuilder : ILegendItemModelBuilder
	{
		public List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView a, ILegendSymbolProvider b, IOverlayItemView c)
		{
			if (c is IAnnotationOverlayView)
			{
				return _buildAnnotationLegendItem(c as IAnnotationOverlayView, a, b);
			}
			return null;
		}
		/// <summary>
		/// Yields a one-item list, or null when the annotation option has no label.
		/// </summary>
		private List<ILegendItemData> _buildAnnotationLegendItem(IAnnotationOverlayView a, IItemizedLegendDataModel b, ILegendSymbolProvider c)
		{
			string label = a._getAnnotationOverlayOption().label;
			if (label != null)
			{
				// The label formatter is built with a null format and the plugin collection of the
				// legend's definition.
				IValueFormatter labelTextBuilder = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, b._getDefinition()._pluginCollection);
				// Unlike SimpleAnnotationLegendItemsBuilder, this passes the annotation's own
				// style so the legend symbol matches the drawn annotation.
				LegendSymbolStyleBuilder annotationStyle = new LegendSymbolStyleBuilder(a._annotationStyle());
				return new List<ILegendItemData> { new LegendSymbolItem(b, c._legendSymbolViewBuilder, label, labelTextBuilder, annotationStyle) };
			}
			return null;
		}
	}

	/// <summary>
	/// Wraps an annotation style and converts it into a legend symbol style on request.
	/// </summary>
	internal class LegendSymbolStyleBuilder : ILegendSymbolStyleBuilder
	{
		private readonly IStyle2 _style;

		public LegendSymbolStyleBuilder(IStyle2 a)
		{
			_style = a;
		}
		/// <summary>
		/// Starts from a fresh default style and copies over only the stroke, fill, dash array and
		/// stroke width that the wrapped style actually sets.
		/// </summary>
		public IStyle2 _buildLegendSymbolStyle(ILegendSymbolView a, IRenderContext b, bool c)
		{
			IStyle2 result = StyleBuilder._buildStyle(null, default, default, default, default, null, default);
			if (_style.stroke != default)
			{
				result.stroke = _style.stroke;
			}
			if (_style.fill != default)
			{
				result.fill = _style.fill;
			}
			if (_style.strokeDasharray != null)
			{
				result.strokeDasharray = _style.strokeDasharray;
			}
			// When the wrapped style has no stroke width, a looked-up integer constant is used, so
			// the result always carries an explicit width.
			if (_style.strokeWidth != default)
			{
				result.strokeWidth = (double)_style.strokeWidth;
			}
			else
			{
				result.strokeWidth = (double)EmbeddedArrays.GetInt(1);
			}

			return result;
		}
	}

	/// <summary>
	/// Annotation drawn as an ellipse inside its positioned box.
	/// </summary>
	internal class EllipseShape : AnnotationLabel2
	{
		protected override void RenderContent(IChartRenderer a, IRenderContext b)
		{
			IPositionedShape c = _getMatrixTransformInfo() as IPositionedShape;
			// Nothing is drawn while the shape has no connection point.
			if (c._getConnectionPoint() != null)
			{
				a.beginTransform();
				double d = GetStrokeWidth();
				// Centre is left plus width over a looked-up divisor, and likewise for the top;
				// the radii use width and height minus the stroke width over the same divisor.
				// _contains repeats this formula, so hit testing matches what is drawn.
				a.drawEllipse(c._getLeft() + c._getWidth() / EmbeddedArrays.GetDouble(24), c._getTop() + c._getHeight() / EmbeddedArrays.GetDouble(24),
					(c._getWidth() - d) / EmbeddedArrays.GetDouble(24), (c._getHeight() - d) / EmbeddedArrays.GetDouble(24), null, matrixSource);
				a.restoreTransform();
			}
		}
		public override bool _contains(double a, double b)
		{
			IPoint2 c = GeometryFactory.buildPoint(a, b);
			// The query point is mapped in place through the inverse matrix into the shape's
			// untransformed space before testing.
			if (matrixSource != null)
			{
				TransformHelper._transformPoint(matrixSource.invert(), c, c);
			}
			IPositionedShape d = _getMatrixTransformInfo() as IPositionedShape;
			if (d._getConnectionPoint() != null)
			{
				double e = GetStrokeWidth();

				return GeometryHelper3._pointInEllipse(d._getLeft() + d._getWidth() / EmbeddedArrays.GetDouble(24), d._getTop() + d._getHeight() / EmbeddedArrays.GetDouble(24),
					(d._getWidth() - e) / EmbeddedArrays.GetDouble(24), (d._getHeight() - e) / EmbeddedArrays.GetDouble(24), c.x, c.y);
			}
			// A shape without a connection point is never hit.
			return false;
		}
		public EllipseShape()
		{

		}
	}

	/// <summary>
	/// Overlay that creates one owner annotation view per group coordinate and binds it to that
	/// coordinate.
	/// </summary>
	internal class BarPlotOverlay<T0, T1, T2> : GroupOverlayBase<T0, T1, T2>
		where T0 : CartesianPlotView3
		where T1 : IRotatedLabel
		where T2 : IOverlayDefinition, IDataSource<T1>
	{
		protected override IPointContainerView CreateOverlayItem(IPoint a, GroupView b)
		{
			OwnerAnnotationOverlayView<T1, T2, BarPlotOverlay<T0, T1, T2>> c = new OwnerAnnotationOverlayView<T1, T2, BarPlotOverlay<T0, T1, T2>>(this, b);
			c._bindCoordinateValue(a);
			return c;
		}
		public BarPlotOverlay(T0 a, T2 b, IExpression c) : base(a, b, c)
		{
		}
	}

	/// <summary>
	/// Overlay that creates one annotation view per point view, bound to that point so it follows
	/// the point.
	/// </summary>
	internal class BarPointOverlay<T0, T1, T2> : SeriesOverlayBase<T0, T1, T2>
		where T0 : CartesianPlotView3
		where T1 : IRotatedLabel
		where T2 : IOverlayDefinition, IDataSource<T1>
	{
		protected override IPointContainerView CreateSeriesOverlayItem(IPointView a, GroupView b)
		{
			PointOwnerAnnotationOverlayView<T1, T2, BarPointOverlay<T0, T1, T2>> c = new PointOwnerAnnotationOverlayView<T1, T2, BarPointOverlay<T0, T1, T2>>(this, b, a);
			c._bindPointView(a);
			return c;
		}
		public BarPointOverlay(T0 a, T2 b, List<CoordinateSeriesView> c) : base(a, b, c)
		{
		}
	}

	/// <summary>
	/// Overlay definition for image sources: a path expression yields a LinePlotOverlay, a list of
	/// series yields a LinePointOverlay, and legend items come from
	/// SimpleAnnotationLegendItemsBuilder.
	/// </summary>
	internal class PointOverlayDefinition : PointOverlayBuilder<IImageSource>
	{
		protected override IOverlayItemView CreatePathOverlay(CartesianPlotView3 a, IExpression b)
		{
			return new LinePlotOverlay<CartesianPlotView3, IImageSource, PointOverlayDefinition>(a, this, b);
		}
		protected override IOverlayItemView CreateListOverlay(CartesianPlotView3 a, List<CoordinateSeriesView> b)
		{
			return new LinePointOverlay<CartesianPlotView3, IImageSource, PointOverlayDefinition>(a, this, b);
		}
		public override ILegendItemModelBuilder _getLegendItemsBuilder()
		{
			return new SimpleAnnotationLegendItemsBuilder();
		}
		/// <summary>
		/// Legend symbol views for this definition always come from a new LegendSymbolViewBuilder.
		/// </summary>
		public PointOverlayDefinition(IPlotDefinition a, IImageSource b) : base(a, b, new LegendSymbolViewBuilder())
		{
		}
	}
	/// <summary>
	/// Factory that gives each legend item a BalloonAnnotation as its symbol view; its option-usage
	/// comparer is set to null in the constructor and never assigned again.
	/// </summary>
	internal class LegendSymbolViewBuilder : ILegendSymbolViewFactory
	{
		public IEquatable<PlotConfig2> _plotConfigOptionUsageEqualityComparer
		{
			get { return _usageComparer; }
			private set { _usageComparer = value; }
		}

		private IEquatable<PlotConfig2> _usageComparer;
		public LegendSymbolViewBuilder()
		{
			_plotConfigOptionUsageEqualityComparer = null;
		}
		public ILegendSymbolView _buildLegendSymbolView(ILegendItemView a, IPlotDefinition b)
		{
			return new BalloonAnnotation(a);
		}
	}
	/// <summary>
	/// Counterpart of SeriesOverlayPlugin that builds PointOverlayDefinition from image sources.
	/// </summary>
	internal class PointOverlayPlugin : IOverlayDefinitionBuilder, IInterfaceQueryable, IPluginInfo
	{
		public string name
		{
			get { return _name; }
			private set { _name = value; }
		}
		public string type
		{
			get { return _type; }
			private set { _type = value; }
		}
		public double priority
		{
			get { return _priority; }
			private set { _priority = value; }
		}

		public static readonly PointOverlayPlugin _defaultPlugin;

		private string _name;
		private string _type;
		private double _priority;

		public PointOverlayPlugin()
		{
			name = ResourceStrings.LookupString("СѶД", 59326);
			priority = EmbeddedArrays.GetDouble(0);
			type = ResourceStrings.LookupString("СѶД", 59326);
		}
		/// <summary>
		/// Same plot-kind gate as SeriesOverlayPlugin; an IImageSource option is used as is, while
		/// a matching IStyled option is wrapped in ImageFill together with its strict mode, if any.
		/// </summary>
		public IOverlayDefinition _buildOverlayDefinition(IPlotDefinition a, IChartOption b, IPlugin c)
		{
			if (PlotDefinitionChecks._isBarCartesianPlotDefinition(a) || PlotDefinitionChecks._isLineCartesianPlotDefinition(a) || PlotDefinitionChecks._isScatterCartesianPlotDefinition(a) ||
				PlotDefinitionChecks._isAreaCartesianPlotDefinition(a))
			{
				if (b is IImageSource d)
				{
					return new PointOverlayDefinition(a, d);
				}
				else if (b is IStyled e && e.type == ResourceStrings.LookupString("СѶД", 59569))
				{
					bool? strictMode = e is IStrictModeOption ? (e as IStrictModeOption)._strictMode : (bool?)null;
					return new PointOverlayDefinition(a, new ImageFill(b.option(), strictMode));
				}
			}
			return null;
		}
		public IInterfaceQueryable queryInterface(string a)
		{
			if (a == ResourceStrings.LookupString("СѶД", 60414) || a == ResourceStrings.LookupString("СѶД", 62498))
			{
				return this;
			}
			return null;
		}
		static PointOverlayPlugin()
		{
			_defaultPlugin = new PointOverlayPlugin();
		}
	}
	/// <summary>
	/// Same as AnnotationLegendItemsBuilder except that the legend item gets a null style builder.
	/// </summary>
	internal class SimpleAnnotationLegendItemsBuilder : ILegendItemModelBuilder
	{
		public List<ILegendItemData> _buildLegendItemDataModels(LegendItemsView a, ILegendSymbolProvider b, IOverlayItemView c)
		{
			if (c is IAnnotationOverlayView)
			{
				return _buildAnnotationLegendItem(c as IAnnotationOverlayView, a, b);
			}
			return null;
		}
		private List<ILegendItemData> _buildAnnotationLegendItem(IAnnotationOverlayView a, IItemizedLegendDataModel b, ILegendSymbolProvider c)
		{
			string label = a._getAnnotationOverlayOption().label;
			if (label != null)
			{

				IValueFormatter labelTextBuilder = FormatBuilders._defaultBuildInstringFormatBuilders()._stringFormating(null, b._getDefinition()._pluginCollection);
				return new List<ILegendItemData> { new LegendSymbolItem(b, c._legendSymbolViewBuilder, label, labelTextBuilder, null) };
			}
			return null;
		}
	}
	/// <summary>
	/// Annotation that draws an image, sized from the image's own aspect ratio.
	/// </summary>
	internal class ImageShape : AnnotationLabel2
	{
		public double? imageWidth
		{
			get { return _imageWidth; }
			set { _imageWidth = value; }
		}
		public double? imageHeight
		{
			get { return _imageHeight; }
			set { _imageHeight = value; }
		}
		public IImageInfo image
		{
			get { return _image; }
			// Assigning null is ignored, so once set the image cannot be cleared through this
			// property.
			set { if (value != null) _image = value; }
		}

		private IImageInfo _image;
		private double? _imageWidth;
		private double? _imageHeight;
		protected override void LayoutAttachment(IChartRenderer a, IAttachmentAgent b, IRenderContext c)
		{
			IImageInfo d = _image;
			if (d != null)
			{
				IPositionedShape e = _getMatrixTransformInfo() as IPositionedShape;
				// A missing image width or height becomes a looked-up default, and layout proceeds
				// only if both end up greater than that same constant.
				double f = HashHelper._toNonNullNumber(d.width, EmbeddedArrays.GetDouble(0));
				double g = HashHelper._toNonNullNumber(d.height, EmbeddedArrays.GetDouble(0));
				if (g > EmbeddedArrays.GetDouble(0) && f > EmbeddedArrays.GetDouble(0))
				{
					// Example: a 200 by 100 image gives ratio 2; imageWidth 50 alone sets the
					// height to 25, and imageHeight 30 alone sets the width to 60. When both are
					// given they are used unchanged, and when neither is, the shape keeps its
					// current size.
					double ratio = f / g;
					if (imageWidth != default)
					{
						e._setWidth((double)imageWidth);
						if (imageHeight == default)
						{
							e._setHeight((double)imageWidth / ratio);
						}
					}
					if (imageHeight != default)
					{
						e._setHeight((double)imageHeight);
						if (imageWidth == default)
						{
							e._setWidth((double)imageHeight * ratio);
						}
					}
					// Base layout runs only for an image with positive dimensions; otherwise the
					// whole layout step is skipped.
					base.LayoutAttachment(a, b, c);
				}
			}
		}
		protected override void RenderContent(IChartRenderer a, IRenderContext b)
		{
			if (_image != null)
			{
				IPositionedShape c = _getMatrixTransformInfo() as IPositionedShape;
				a.beginTransform();
				// The image is stretched to fill the shape's box.
				a.drawImage(_image, c._getLeft(), c._getTop(), c._getWidth(), c._getHeight(), null, matrixSource);
				a.restoreTransform();
			}
		}
		public override bool _contains(double a, double b)
		{
			IPoint2 c = GeometryFactory.buildPoint(a, b);
			if (matrixSource != null)
			{
				TransformHelper._transformPoint(matrixSource.invert(), c, c);
			}
			if (_image != null)
			{
				IPositionedShape d = _getMatrixTransformInfo() as IPositionedShape;
				// Hit testing uses the plain rectangle of the box, after the same inverse-matrix
				// mapping as EllipseShape.
				return GeometryFactory.buildRectangle(d._getLeft(), d._getTop(), d._getWidth(), d._getHeight()).contains(c);
			}
			return false;
		}
		/// <summary>
		/// Stroke width is fixed to an embedded constant here rather than read from the style.
		/// </summary>
		protected override double GetStrokeWidth()
		{
			return EmbeddedArrays.GetDouble(0);
		}
		public ImageShape()
		{

		}
	}

	/// <summary>
	/// Group-level overlay whose items are image annotations bound to a coordinate.
	/// </summary>
	internal class LinePlotOverlay<T0, T1, T2> : GroupOverlayBase<T0, T1, T2>
		where T0 : CartesianPlotView3
		where T1 : IImageSource
		where T2 : IOverlayDefinition, IDataSource<T1>
	{
		protected override IPointContainerView CreateOverlayItem(IPoint a, GroupView b)
		{
			ImageAnnotation<T1, T2, LinePlotOverlay<T0, T1, T2>> c = new ImageAnnotation<T1, T2, LinePlotOverlay<T0, T1, T2>>(this, b);
			c._bindCoordinateValue(a);
			return c;
		}
		public LinePlotOverlay(T0 a, T2 b, IExpression c) : base(a, b, c)
		{
		}
	}

	/// <summary>
	/// Point-level overlay whose items are linked image annotations bound to a point view.
	/// </summary>
	internal class LinePointOverlay<T0, T1, T2> : SeriesOverlayBase<T0, T1, T2>
		where T0 : CartesianPlotView3
		where T1 : IImageSource
		where T2 : IOverlayDefinition, IDataSource<T1>
	{
		public LinePointOverlay(T0 a, T2 b, List<CoordinateSeriesView> c) : base(a, b, c)
		{
		}
		protected override IPointContainerView CreateSeriesOverlayItem(IPointView a, GroupView b)
		{
			LinkedImageAnnotation<T1, T2, LinePointOverlay<T0, T1, T2>> c = new LinkedImageAnnotation<T1, T2, LinePointOverlay<T0, T1, T2>>(this, b, a);
			c._bindPointView(a);
			return c;
		}
	}
}
