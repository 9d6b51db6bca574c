/*
 * Provides an abstract base for label annotations whose content shape, of type T0, supplies the
 * junction a leader line attaches to. The label text is not stored: the TextProvider delegate runs
 * on every read of text or _getText. The rotated rectangle is cached under a string key built from
 * matrixSource's matrix values and is rebuilt through _toShape only when that key changes;
 * position and _getRotatedRectangle both read this cache. Hit testing checks the z-level first,
 * then point containment, then an optional filter.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class LabelAnnotationBase<T0> : ErrorBarElementStore<T0>, ILabelAnnotation, ILabelView, IView, IInterfaceQueryable, IRotatableLabelView, ITextLabelView, IHitTestable, IChartElement3, IChartElement2, ITranslatableLabelView, ITextElement where T0 : IJunctionSource
	{
		public LabelAnnotationBase(IView ownerView, TextProvider textProvider, StyleOption lineStyle) : base(default(System.Nullable<double>), default(System.Nullable<double>), default(System.Nullable<double>))
		{
			// Overlap, visibility and both z values start from table entries, and the transform
			// starts as null.
			overlap = new System.Nullable<bool>(EmbeddedArrays.GetInt(0) != 0);
			_visible = EmbeddedArrays.GetInt(1) != 0;
			_transform = null;
			_zLevel = EmbeddedArrays.GetInt(0);
			_zIndex = EmbeddedArrays.GetInt(0);
			this.ownerView = ownerView;
			this.textProvider = textProvider;
			lineStyleOption = lineStyle;
		}

		public IJunctionSource _labelShape()
		{
			// The content is cast directly, so content that does not implement IJunctionSource
			// raises InvalidCastException here.
			return (IJunctionSource) _getContent();
		}

		public IPoint2 _lineStart()
		{
			return anchorPoint;
		}

		public IPoint2 position
		{
			get
			{
				// Yields the centre of the cached rotated rectangle, or null while no matrixSource
				// is set.
				RotatedRectangle rectangle = _rectangleShape();
				int state;
				if (rectangle != null)
				{
					state = 0;
				}
				else
				{
					state = 1;
				}

				if (state == 0)
				{
					return rectangle.center;
				}

				return null;
			}
		}

		public string text
		{
			get
			{
				// The delegate is called on each access, so the text reflects the provider's
				// current result rather than a stored copy.
				return textProvider.Invoke();
			}
		}

		public virtual IChartElement3 parent
		{
			get
			{
				return null;
			}
		}

		public GrapeCity.DataVisualization.Options.ElementType ElementKind
		{
			get
			{
				return (GrapeCity.DataVisualization.Options.ElementType) EmbeddedArrays.GetInt(33);
			}
		}

		public RotatedRectangle _rectangleShape()
		{
			int state;
			if (matrixSource != null)
			{
				state = 0;
			}
			else
			{
				state = 1;
			}

			if (state == 0)
			{
				// Comparing the joined matrix values detects a changed transform, so _toShape
				// reruns only when the matrix values change and otherwise the previous shape is
				// reused.
				string key = _matrixIdentify(matrixSource);
				int changed;
				if (key != matrixKey)
				{
					changed = 0;
				}
				else
				{
					changed = 1;
				}

				if (changed == 0)
				{
					matrixKey = key;
					cachedShape = _toShape();
				}

				return cachedShape;
			}

			return null;
		}

		protected virtual IColor GetLineStroke()
		{
			return null;
		}

		protected override IStyle2 CreateStrokeStyle()
		{
			return strokeStyle;
		}

		public IHitTestResult _hitTest(IPoint2 point, int zLevel, IPredicate<IHitTestResult> filter)
		{
			// A label is only hit-tested on its own z-level; queries for any other level return
			// null at once.
			if (_zLevel != zLevel)
			{
				return null;
			}

			int inside;
			if (_contains(point.x, point.y))
			{
				inside = 0;
			}
			else
			{
				inside = 1;
			}

			if (inside == 0)
			{
				// The same label is passed as both element arguments of the point result.
				IHitTestResult result = new ChartPointElement(point, this, this, (GrapeCity.DataVisualization.Options.ElementType) EmbeddedArrays.GetInt(33), null);
				int hasFilter;
				if (filter != null)
				{
					hasFilter = 0;
				}
				else
				{
					hasFilter = 1;
				}

				if (hasFilter == 0)
				{
					int filterMissing;
					if (filter != null)
					{
						filterMissing = 0;
					}
					else
					{
						filterMissing = 1;
					}

					// A null filter accepts every hit; otherwise the result is returned only when
					// filter.predicate returns true.
					if (filterMissing != 0 || (!filter.predicate(result) ? 0 : 1) == 0)
					{
						return null;
					}
				}

				return result;
			}

			return null;
		}

		public bool visible
		{
			get
			{
				return _visible;
			}

			set
			{
				_visible = value;
			}
		}

		public string _matrixIdentify(ITransformMatrix matrix)
		{
			// Joins the matrix values with no separator, so values 1, 0, 0, 1, 5, 5 give the key
			// "100155".
			return ArrayExtensions.Join<double>(matrix.values, "");
		}

		public System.Nullable<bool> _getOverlap()
		{
			return overlap;
		}

		public void _setOverlap(System.Nullable<bool> value)
		{
			overlap = value;
		}

		public IRotatedRectShape _getRotatedRectangle()
		{
			RotatedRectangle rectangle = _rectangleShape();
			int state;
			if (rectangle != null)
			{
				state = 0;
			}
			else
			{
				state = 1;
			}

			if (state == 0)
			{
				return rectangle;
			}

			// When no shape exists, a new rectangle built from one table value for all five
			// arguments is returned, so this method never returns null.
			return new RotatedRectangle(EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(0));
		}

		public string _getText()
		{
			return textProvider.Invoke();
		}

		public ITransformMatrix _transform
		{
			get
			{
				return transformMatrix;
			}

			set
			{
				transformMatrix = value;
			}
		}

		public bool _visible
		{
			get
			{
				return isShown;
			}

			set
			{
				isShown = value;
			}
		}

		public int _zLevel
		{
			get
			{
				return zLevelValue;
			}

			set
			{
				zLevelValue = value;
			}
		}

		public int _zIndex
		{
			get
			{
				return zIndexValue;
			}

			set
			{
				zIndexValue = value;
			}
		}

		public IView _getOwnerView()
		{
			return ownerView;
		}

		public virtual bool _isVisible()
		{
			return _visible;
		}

		public override IInterfaceQueryable queryInterface(string interfaceName)
		{
			int matches;
			// Answers with this label when the name equals the resource-string interface name, and
			// otherwise defers to the base class.
			if (interfaceName == ResourceStrings.LookupString("", 58785))
			{
				matches = 0;
			}
			else
			{
				matches = 1;
			}

			if (matches == 0)
			{
				return this;
			}

			return base.queryInterface(interfaceName);
		}

		private IStyle2 strokeStyle;
		private bool? overlap;
		private readonly StyleOption lineStyleOption;
		private readonly TextProvider textProvider;
		protected readonly IView ownerView;
		private string matrixKey;
		private RotatedRectangle cachedShape;
		private ITransformMatrix transformMatrix;
		/// <summary>
		/// isShown backs both visible and _visible, so setting either one changes what the other
		/// returns.
		/// </summary>
		private bool isShown;
		private int zLevelValue;
		private int zIndexValue;
	}
}
