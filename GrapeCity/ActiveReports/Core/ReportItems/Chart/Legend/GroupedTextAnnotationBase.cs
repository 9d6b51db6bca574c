/*
 * Implements the anchoring text annotation of an annotation group: it draws the group's text and
 * keeps the list of rectangle text views attached to it. Members join through _attach, which the
 * GroupAttachmentManager from _hostAttachmentManager calls. During layout the annotation lays
 * itself out, then lays out its members, measures one outer box around all of them, and shifts the
 * whole group so it lines up with a label template sized to that box.
 */
using System;
using System.Text.Json;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class GroupedTextAnnotationBase<TOptions, TDefinition, THost> : AnnotationCoordinateView<TOptions, TDefinition, THost>, IPointContainerView, LineAnnotationView, IAnnotationOverlayModel, IOverlayView3, IView, IInterfaceQueryable, IRenderable, IHitTestable, IChartElement3, IChartElement2, IHoverable, IIdentifiableView, IConditionalFormattingTarget, IRuleActionSetter, ItemView, IAnnotationGroupView, ITextModel, IOverlayItemModel where TOptions : IGroupAnnotationOptions where TDefinition : IOverlayDefinition where THost : AnnotationOverlayHost, IDefinitionProvider<TDefinition>, IDataSource<TOptions>
	{
		private readonly List<IRectangleTextAnnotationView> groupedViews;

		private readonly string groupName;

		private IStyle2 defaultStyle;

		private TextStyleOption textStyleOption;

		public GroupedTextAnnotationBase(THost host, GroupView view, string groupName) : base(host, view)
		{
			groupedViews = new List<IRectangleTextAnnotationView>();
			this.groupName = groupName;
		}

		public string text
		{
			get
			{
				// Conditional formatting rules may replace the option text; the result is
				// converted to a string, or null.
				return StringHelper._toStringOrNull(GetRuleValue(ResourceStrings.LookupString("", 60348), GetOption().text, EmbeddedArrays.GetInt(0) != 0));
			}
		}

		public TextStyleOption textStyle
		{
			get
			{
				// Created lazily so rules and style paths have an object to write into; it is
				// applied last when the style is built.
				if (textStyleOption == null)
				{
					textStyleOption = new TextStyleOption2(default(Nullable<JsonElement>), default(Nullable<bool>));
				}

				return textStyleOption;
			}
		}

		public List<IRectangleTextAnnotationView> _getGroupedViews()
		{
			return groupedViews;
		}

		public string _groupName()
		{
			return groupName;
		}

		public void _attach(IRectangleTextAnnotationView view)
		{
			// Null views and views already in the list are ignored, so attaching the same view
			// twice does not duplicate a member.
			if (view != null && ArrayExtensions.indexOf<IRectangleTextAnnotationView>(groupedViews, view) == -1)
			{
				List<IRectangleTextAnnotationView> views = groupedViews;
				IRectangleTextAnnotationView[] items = new IRectangleTextAnnotationView[EmbeddedArrays.GetInt(1)];
				items[EmbeddedArrays.GetInt(0)] = view;
				ArrayExtensions.Append<IRectangleTextAnnotationView>(views, items);
			}
		}

		public AttachmentAgentRegistry _hostAttachmentManager()
		{
			// Each call builds a new registry holding a new manager bound to this group.
			AttachmentAgent[] agents = new AttachmentAgent[EmbeddedArrays.GetInt(1)];
			agents[EmbeddedArrays.GetInt(0)] = new GroupAttachmentManager(this);
			return new AttachmentAgentRegistry(agents);
		}

		public TextAnnotation _positionTextAnnotation()
		{
			return annotation as TextAnnotation;
		}

		protected override IAnnotation __nfab1b845b43430d5b3727e2c()
		{
			// Overflow and alignment stay null when the options carry no text style; position,
			// placement, angle and width are taken from the options.
			TextStyleOption textOptions = GetOption().textStyle;
			Nullable<GrapeCity.DataVisualization.Options.TextOverflow> overflow;
			if (textOptions == null)
			{
				overflow = default(Nullable<GrapeCity.DataVisualization.Options.TextOverflow>);
			}
			else
			{
				overflow = textOptions.overflow;
			}

			Nullable<GrapeCity.DataVisualization.Options.HAlign> alignment;
			if (textOptions == null)
			{
				alignment = default(Nullable<GrapeCity.DataVisualization.Options.HAlign>);
			}
			else
			{
				alignment = textOptions.alignment;
			}

			return new TextAnnotation(overflow, alignment){position = GetOption().position, placement = GetOption().placement, rotate = GetOption().angle, fixedWidth = GetOption().width};
		}

		private IStyle2 GetDefaultStyle()
		{
			// Built once, so later changes to the option style are not picked up by the cached
			// default.
			if (defaultStyle == null)
			{
				defaultStyle = StyleBuilder._buildStyle(default(Nullable<double>), ResourceStrings.LookupString("", 57810), default(Nullable<double>), ResourceStrings.LookupString("", 60913), new Nullable<double>(EmbeddedArrays.GetDouble(0)), null, default(Nullable<bool>));
				ChartStyleConverter._applyStyleOption(defaultStyle, GetOption().style);
			}

			return defaultStyle;
		}

		protected override void __n3114c4ff5dc468eb97abec67(IAnnotation target)
		{
			// Works on the result of _cloneOf rather than on the cached default. It then layers a
			// fixed text fill and font size, the option text style, internalStyle and finally the
			// rule-driven text style, each applied over the previous ones.
			IStyle2 style = StyleCloner._styleCloneMaker._cloneOf(GetDefaultStyle());
			style.textFill = ResourceStrings.LookupString("", 63029);
			style.fontSize = ResourceStrings.LookupString("", 57372);
			TOptions options = GetOption();
			ChartStyleConverter._applyTextStyleOption(style, options.textStyle);
			ChartStyleConverter._applyStyleOption(style, internalStyle);
			ChartStyleConverter._applyTextStyleOption(style, textStyleOption);
			target._applyCustomStyle(style);
		}

		protected override void ApplySizeAndRotation(IAnnotation target)
		{
			TextAnnotation textAnnotation = target as TextAnnotation;
			string value = text;
			// Excel-style expressions are evaluated; other text has its bound values resolved
			// against the parent view.
			if (ExcelExpression._isExcelExpression(value))
			{
				textAnnotation.text = _parseExcelExpression(value);
			}
			else
			{
				textAnnotation.text = ChartGeometryHelpers._parseTextBoundValues(_getParentView(), value);
			}
		}

		protected override void UpdateLayout()
		{
			// Caps the text width at the width of the owner's cartesian plot area.
			_positionTextAnnotation().maxWidth = _owner._getCartesianPlotView()._rectangle().width;
		}

		protected override void LayoutCore(IChartRenderer renderer, IRenderContext context)
		{
			// The base layout must run first so the position annotation has a current shape before
			// the group box is measured.
			base.LayoutCore(renderer, context);
			LayoutGroupedViews(renderer, context);
		}

		private void LayoutGroupedViews(IChartRenderer renderer, IRenderContext context)
		{
			foreach (IRectangleTextAnnotationView view in groupedViews)
			{
				view._layout(renderer, context);
			}

			// Without a shape there is nothing to align against, so members stay where their own
			// layout put them.
			RotatedRectangle innerBox = _positionTextAnnotation()._toShape();
			if (innerBox == null)
			{
				return;
			}

			RotatedRectangle outerBox = GroupAttachmentManager._calcOutterBox(innerBox, groupedViews);
			IPoint2 center = outerBox.center;
			// The template is built from the anchor label and stretched to the outer box, then
			// laid out to find where such a label would be centered.
			AnnotationLabel2 template = AnnotationLabel2._createTemplateFrom(_positionTextAnnotation());
			template.width = outerBox.size.width;
			template.height = outerBox.size.height;
			template._layout(renderer, context);
			RotatedRectangle templateBox = template._toShape();
			// Keeps only the part of the offset from the outer box center to the template center
			// that lies along the text's rotated horizontal axis (cosine and sine of the angle);
			// that part gives dx and dy.
			Vector2D direction = VectorFactory._buildVector(MathHelper.cos(innerBox.angle), MathHelper.sin(new Nullable<double>(innerBox.angle)));
			Vector2D offset = VectorFactory._buildVectorByTwoPoints(center.x, center.y, templateBox.center.x, templateBox.center.y);
			Vector2D projected = PointCalculator._endPoint(center.x, center.y, direction, offset.Dot(direction));
			double dx = projected.X - center.x;
			double dy = projected.Y - center.y;
			// The anchor and every member are translated by the same dx and dy, so the group keeps
			// its internal arrangement.
			if (dx != EmbeddedArrays.GetDouble(0) || dy != EmbeddedArrays.GetDouble(0))
			{
				(_positionTextAnnotation()._getMatrixTransformInfo() as IPositionedShape).translate(dx, dy);
				foreach (IRectangleTextAnnotationView view in groupedViews)
				{
					view._rectangleBoxTextSymbolAnnotation().__transformInfo().translate(dx, dy);
				}
			}
		}

		protected override object GetStyleFromPath(string path)
		{
			// One fixed path maps to the lazily created text style; all other paths go to the
			// base.
			if (path == ResourceStrings.LookupString("", 57559))
			{
				return textStyle;
			}

			return base.GetStyleFromPath(path);
		}
	}
}
