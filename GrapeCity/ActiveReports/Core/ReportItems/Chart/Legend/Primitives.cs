/*
 * Holds retained drawing nodes (ellipse, group, canvas group, image, polyline and line) that a
 * render pass replays onto an IRenderTarget. Each node reads its geometry and style values once in
 * its constructor, and its draw method writes those style values onto the target before issuing a
 * single render call with the clipping and transform kept by ElementBase. The target is shared by
 * every node drawn in a pass, so each draw overwrites the target properties it uses before
 * rendering. GroupElement brackets its children between startRenderGroup and endRenderGroup, which
 * gives nested groups a matching start and end order.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	/// <summary>
	/// Ellipse node defined by a center and separate horizontal and vertical radii, with optional
	/// fill and stroke styling.
	/// </summary>
	internal class EllipseElement : ElementBase, IEllipseNode, IVisualNode
	{
		private double _centerX;

		private double _centerY;

		private double _radiusX;

		private double _radiusY;

		private double? _fillOpacity;

		private IColor _fill;

		private double? _strokeOpacity;

		private IColor _stroke;

		private double? _strokeWidth;

		private string _strokeDasharray;

		private bool? _scalingStroke;

		/// <summary>
		/// Geometry is fixed after construction because its setters are private; the style values
		/// are read from styleConstrait here and only change later through the public setters.
		/// </summary>
		public EllipseElement(IContainerNode resources, double cx, double cy, double rx, double ry, IStyle2 styleConstrait, IRegion styleContext, ITransformMatrix styleState)
			: base(resources, styleContext, styleState)
		{
			CenterX = cx;
			CenterY = cy;
			RadiusX = rx;
			RadiusY = ry;
			fillOpacity = styleConstrait.fillOpacity;
			strokeWidth = styleConstrait.strokeWidth;
			fill = styleConstrait.fill;
			strokeOpacity = styleConstrait.strokeOpacity;
			stroke = styleConstrait.stroke;
			strokeDasharray = styleConstrait.strokeDasharray;
			scalingStroke = styleConstrait.scalingStroke;
		}

		public double CenterX
		{
			get
			{
				return _centerX;
			}
			private set
			{
				_centerX = value;
			}
		}

		public double CenterY
		{
			get
			{
				return _centerY;
			}
			private set
			{
				_centerY = value;
			}
		}

		public double RadiusX
		{
			get
			{
				return _radiusX;
			}
			private set
			{
				_radiusX = value;
			}
		}

		public double RadiusY
		{
			get
			{
				return _radiusY;
			}
			private set
			{
				_radiusY = value;
			}
		}

		/// <summary>
		/// Null-valued style members are passed to the target as null by draw, so the target
		/// decides what an unset value means.
		/// </summary>
		public double? fillOpacity
		{
			get
			{
				return _fillOpacity;
			}
			set
			{
				_fillOpacity = value;
			}
		}

		public IColor fill
		{
			get
			{
				return _fill;
			}
			set
			{
				_fill = value;
			}
		}

		public double? strokeOpacity
		{
			get
			{
				return _strokeOpacity;
			}
			set
			{
				_strokeOpacity = value;
			}
		}

		public IColor stroke
		{
			get
			{
				return _stroke;
			}
			set
			{
				_stroke = value;
			}
		}

		public double? strokeWidth
		{
			get
			{
				return _strokeWidth;
			}
			set
			{
				_strokeWidth = value;
			}
		}

		public string strokeDasharray
		{
			get
			{
				return _strokeDasharray;
			}
			set
			{
				_strokeDasharray = value;
			}
		}

		public bool? scalingStroke
		{
			get
			{
				return _scalingStroke;
			}
			set
			{
				_scalingStroke = value;
			}
		}

		public override void draw(IRenderTarget graphicsLayer)
		{
			// All seven style properties are assigned before renderEllipse, so values left on the
			// shared target by a previously drawn sibling cannot affect this ellipse.
			graphicsLayer.fillOpacity = fillOpacity;
			graphicsLayer.strokeWidth = strokeWidth;
			graphicsLayer.stroke = stroke;
			graphicsLayer.fill = fill;
			graphicsLayer.strokeDasharray = strokeDasharray;
			graphicsLayer.scalingStroke = scalingStroke;
			graphicsLayer.strokeOpacity = strokeOpacity;
			graphicsLayer.renderEllipse(CenterX, CenterY, RadiusX, RadiusY, clipping, transform);
		}
	}
	/// <summary>
	/// Container node that renders its children inside a named render group.
	/// </summary>
	internal class GroupElement : ElementBase, IClassedNode, IContainerNode, IVisualNode
	{
		private string _className;

		private List<IVisualNode> _children;

		public GroupElement(IContainerNode resources, string className, IRegion styleContext, ITransformMatrix styleState)
			: base(resources, styleContext, styleState)
		{
			this.className = className;
			// The list starts empty and has no public setter, but callers can add to it through
			// the getter; it is never null after construction.
			children = new List<IVisualNode>();
		}

		public string className
		{
			get
			{
				return _className;
			}
			private set
			{
				_className = value;
			}
		}

		public List<IVisualNode> children
		{
			get
			{
				return _children;
			}
			private set
			{
				_children = value;
			}
		}

		/// <summary>
		/// Children draw in list order between the start and end calls, so a child that is itself a
		/// group nests its own start and end inside this pair.
		/// </summary>
		public override void draw(IRenderTarget target)
		{
			target.startRenderGroup(className, clipping, transform);
			foreach (IVisualNode item in children)
			{
				item.draw(target);
			}
			target.endRenderGroup();
		}
	}
	/// <summary>
	/// Group that also carries a style, viewport, fixed width and height, and mutable offsets whose
	/// changes are reported through NotifyChanged.
	/// </summary>
	internal class CanvasGroup : GroupElement, IGroupNode, IClassedNode, IContainerNode, IVisualNode
	{
		private readonly IStyle2 _styleContext;

		private readonly IRectangle _viewport;

		private readonly double _width;

		private readonly double _height;

		private double _offsetX;

		private double _offsetY;

		public CanvasGroup(IContainerNode resources, string className, IRegion styleContext, ITransformMatrix styleState, IStyle2 style, IRectangle viewport, double width, double height)
			: base(resources, className, styleContext, styleState)
		{
			// Stores the result of StyleCloner._styleCloneMaker._cloneOf rather than the style
			// argument itself, so styleContext need not be the caller's object.
			_styleContext = StyleCloner._styleCloneMaker._cloneOf(style);
			_viewport = viewport;
			_width = width;
			_height = height;
			// Both offsets start from the same EmbeddedArrays.GetDouble(0) value, and they are set
			// through the fields so that construction raises no change notification.
			_offsetX = EmbeddedArrays.GetDouble(0);
			_offsetY = EmbeddedArrays.GetDouble(0);
		}

		public IStyle2 styleContext
		{
			get
			{
				return _styleContext;
			}
		}

		public IRectangle viewport
		{
			get
			{
				return _viewport;
			}
		}

		public double width
		{
			get
			{
				return _width;
			}
		}

		public double height
		{
			get
			{
				return _height;
			}
		}

		public double offsetX
		{
			get
			{
				return _offsetX;
			}
			set
			{
				// Notification fires only when the value actually differs: assigning 3.0 twice
				// notifies once. Because NaN != NaN is true, assigning NaN notifies every time.
				if (_offsetX != value)
				{
					_offsetX = value;
					NotifyChanged(ResourceStrings.LookupString("", 58015));
				}
			}
		}

		public double offsetY
		{
			get
			{
				return _offsetY;
			}
			set
			{
				// Same change check as offsetX, with its own key passed to NotifyChanged.
				if (_offsetY != value)
				{
					_offsetY = value;
					NotifyChanged(ResourceStrings.LookupString("", 58451));
				}
			}
		}

		public void flush()
		{
		}

		public void dirty()
		{
		}
	}
	/// <summary>
	/// Image node placed by its left/top corner and a width and height.
	/// </summary>
	internal class ImageElement : ElementBase, IImageNode, IVisualNode
	{
		private IImageInfo _image;

		private double _left;

		private double _top;

		private double _width;

		private double _height;

		private double? _opacity;

		public ImageElement(IContainerNode resources, IImageInfo image, double left, double top, double width, double height, IStyle2 styleConstraint, IRegion styleContext, ITransformMatrix styleState)
			: base(resources, styleContext, styleState)
		{
			this.image = image;
			this.left = left;
			this.top = top;
			this.width = width;
			this.height = height;
			// The image opacity comes from the style's fillOpacity; the style's stroke members are
			// not read.
			opacity = styleConstraint.fillOpacity;
		}

		public IImageInfo image
		{
			get
			{
				return _image;
			}
			private set
			{
				_image = value;
			}
		}

		public double left
		{
			get
			{
				return _left;
			}
			private set
			{
				_left = value;
			}
		}

		public double top
		{
			get
			{
				return _top;
			}
			private set
			{
				_top = value;
			}
		}

		public double width
		{
			get
			{
				return _width;
			}
			private set
			{
				_width = value;
			}
		}

		public double height
		{
			get
			{
				return _height;
			}
			private set
			{
				_height = value;
			}
		}

		public double? opacity
		{
			get
			{
				return _opacity;
			}
			set
			{
				_opacity = value;
			}
		}

		public override void draw(IRenderTarget target)
		{
			// Only fillOpacity is written to the target before renderImage, so the other target
			// properties keep whatever an earlier node left there.
			target.fillOpacity = opacity;
			target.renderImage(image, left, top, width, height, clipping, transform);
		}
	}
	/// <summary>
	/// Open polyline node whose vertices come from two parallel coordinate lists.
	/// </summary>
	internal class PolylineElement : ElementBase, IPolylineNode, IVisualNode
	{
		private List<double> _xCoordinates;

		private List<double> _yCoordinates;

		private double? _strokeOpacity;

		private IColor _stroke;

		private double? _strokeWidth;

		private string _strokeDasharray;

		private bool? _scalingStroke;

		public PolylineElement(IContainerNode resources, List<double> xs, List<double> ys, IStyle2 styleConstrait, IRegion styleContext, ITransformMatrix styleState)
			: base(resources, styleContext, styleState)
		{
			// The lists are stored by reference, so later changes the caller makes to xs or ys
			// appear in the next draw. This constructor does not check that the two lists have the
			// same length.
			XCoordinates = xs;
			YCoordinates = ys;
			strokeOpacity = styleConstrait.strokeOpacity;
			stroke = styleConstrait.stroke;
			strokeWidth = styleConstrait.strokeWidth;
			strokeDasharray = styleConstrait.strokeDasharray;
			scalingStroke = styleConstrait.scalingStroke;
		}

		public List<double> XCoordinates
		{
			get
			{
				return _xCoordinates;
			}
			private set
			{
				_xCoordinates = value;
			}
		}

		public List<double> YCoordinates
		{
			get
			{
				return _yCoordinates;
			}
			private set
			{
				_yCoordinates = value;
			}
		}

		public double? strokeOpacity
		{
			get
			{
				return _strokeOpacity;
			}
			set
			{
				_strokeOpacity = value;
			}
		}

		public IColor stroke
		{
			get
			{
				return _stroke;
			}
			set
			{
				_stroke = value;
			}
		}

		public double? strokeWidth
		{
			get
			{
				return _strokeWidth;
			}
			set
			{
				_strokeWidth = value;
			}
		}

		public string strokeDasharray
		{
			get
			{
				return _strokeDasharray;
			}
			set
			{
				_strokeDasharray = value;
			}
		}

		public bool? scalingStroke
		{
			get
			{
				return _scalingStroke;
			}
			set
			{
				_scalingStroke = value;
			}
		}

		/// <summary>
		/// Only stroke properties are set, since renderLines is given no fill; the point pairs go
		/// to the target unchanged.
		/// </summary>
		public override void draw(IRenderTarget graphicsLayer)
		{
			graphicsLayer.strokeOpacity = strokeOpacity;
			graphicsLayer.strokeDasharray = strokeDasharray;
			graphicsLayer.strokeWidth = strokeWidth;
			graphicsLayer.stroke = stroke;
			graphicsLayer.scalingStroke = scalingStroke;
			graphicsLayer.renderLines(XCoordinates, YCoordinates, clipping, transform);
		}
	}
	/// <summary>
	/// Straight segment node between (X1, Y1) and (X2, Y2), styled with stroke properties only.
	/// </summary>
	internal class LineElement : ElementBase, ILineNode, IVisualNode
	{
		private double _x1;

		private double _y1;

		private double _x2;

		private double _y2;

		private double? _strokeOpacity;

		private IColor _stroke;

		private double? _strokeWidth;

		private string _strokeDasharray;

		private bool? _scalingStroke;

		public LineElement(IContainerNode resources, double x1, double y1, double x2, double y2, IStyle2 styleConstrait, IRegion styleContext, ITransformMatrix styleState)
			: base(resources, styleContext, styleState)
		{
			X1 = x1;
			Y1 = y1;
			X2 = x2;
			Y2 = y2;
			strokeOpacity = styleConstrait.strokeOpacity;
			stroke = styleConstrait.stroke;
			strokeWidth = styleConstrait.strokeWidth;
			strokeDasharray = styleConstrait.strokeDasharray;
			scalingStroke = styleConstrait.scalingStroke;
		}

		public double X1
		{
			get
			{
				return _x1;
			}
			private set
			{
				_x1 = value;
			}
		}

		public double Y1
		{
			get
			{
				return _y1;
			}
			private set
			{
				_y1 = value;
			}
		}

		public double X2
		{
			get
			{
				return _x2;
			}
			private set
			{
				_x2 = value;
			}
		}

		public double Y2
		{
			get
			{
				return _y2;
			}
			private set
			{
				_y2 = value;
			}
		}

		public double? strokeOpacity
		{
			get
			{
				return _strokeOpacity;
			}
			set
			{
				_strokeOpacity = value;
			}
		}

		public IColor stroke
		{
			get
			{
				return _stroke;
			}
			set
			{
				_stroke = value;
			}
		}

		public double? strokeWidth
		{
			get
			{
				return _strokeWidth;
			}
			set
			{
				_strokeWidth = value;
			}
		}

		public string strokeDasharray
		{
			get
			{
				return _strokeDasharray;
			}
			set
			{
				_strokeDasharray = value;
			}
		}

		public bool? scalingStroke
		{
			get
			{
				return _scalingStroke;
			}
			set
			{
				_scalingStroke = value;
			}
		}

		public override void draw(IRenderTarget target)
		{
			// A zero-length segment is skipped entirely, before any target property is touched:
			// (5,5)-(5,5) draws nothing and leaves the target state as it was. The comparison is
			// exact, so (5,5)-(5,5.000001) is still rendered.
			if (X1 == X2 && Y1 == Y2)
			{
				return;
			}
			// Stroke state is set only after the degenerate check, then renderLine receives the
			// endpoints with this node's clipping and transform.
			target.strokeOpacity = strokeOpacity;
			target.strokeWidth = strokeWidth;
			target.strokeDasharray = strokeDasharray;
			target.stroke = stroke;
			target.scalingStroke = scalingStroke;
			target.renderLine(X1, Y1, X2, Y2, clipping, transform);
		}
	}
}
