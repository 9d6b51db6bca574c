/*
 * Builds the label view for one series point on a chart with swapped axes. CreateLabel returns
 * null unless the point has a data-label option and is an AttachmentHost whose axes are swapped.
 * It then builds a ConnectedLabelView with rotation and offset, plus a content shape with its own
 * junction layouter. Last, it binds a registry that holds a single SwapBarDataLabelAttachment,
 * which places the label against the bar.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class DataLabelContainerView<T0, T1, T2> : LabelBuilderBase<T0, T1, T2, ILabelView> where T0 : IPlotView where T1 : ILabelTemplate where T2 : IDataLabelDefinition, IDataSource<T1>
	{
		public DataLabelContainerView(T0 container, T2 plugin) : base(container, plugin)
		{
		}

		protected override ILabelView CreateLabel(IPointView2 seriesView)
		{
			var option = seriesView._dataLabel();
			if (option == null)
			{
				return null;
			}
			// Points that are not hosts, and hosts without swapped axes, fall through to the final
			// null, so this container makes no label for them.
			if (seriesView is AttachmentHost)
			{
				var series = seriesView as AttachmentHost;
				if (series._getSwapAxes())
				{
					var label = series._getTextOption() as IDataLabelBar;
					var labelView = _buildLabel(series, label);
					if (labelView != null)
					{
						var AttachmentPlugin = _buildDataLabelAttachmentPlugin(option, label);
						var Plugins = new AttachmentAgent[EmbeddedArrays.GetInt(1)];
						Plugins[EmbeddedArrays.GetInt(0)] = new SwapBarDataLabelAttachment(series, label.hAlign, label.vAlign);
						var AttachmentPlugins = new AttachmentAgentRegistry(Plugins);
						// A null content plugin turns the whole result into null rather than a
						// view without content.
						if (AttachmentPlugin == null || AttachmentPlugins == null)
						{
							return null;
						}
						labelView._setContent(AttachmentPlugin);
						labelView.BindAgent(AttachmentPlugins);
					}
					return labelView;
				}
			}
			return null;
		}

		private ConnectedLabelView _buildLabel(AttachmentHost series, IDataLabelBar option)
		{
			var label = new ConnectedLabelView(series, option.connectingLineStyle);
			// When the offset cannot be parsed, the label keeps its default offsets. The rotation
			// angle is copied either way.
			var offset = ChartGeometryHelpers._parseCoordinateValue(option.offset);
			label.rotate = option.angle;
			if (offset != null)
			{
				label.xOffset = offset.x;
				label.yOffset = offset.y;
			}
			return label;
		}

		private IJunctionSource _buildDataLabelAttachmentPlugin(ITextContent option, IDataLabelBar designerOption)
		{
			// Only the shape value from EmbeddedArrays.GetInt(0) gets a bubble callout with
			// BubbleJunctionLayouter2. Every other shape gets an IJunctionHostAlt with a
			// connecting line from _toConnectingLine and a ShapeJunctionLayouter. Both take their
			// text from the ITextContent option and their background from the designer option, but
			// only the callout gets textStyle.
			if (designerOption.shape == (DataLabelShapeType)EmbeddedArrays.GetInt(0))
			{
				var label = new BubbleCalloutShape(option.Text);
				label.textStyle = designerOption.textStyle;
				label.junctionLayouter = new BubbleJunctionLayouter2(designerOption, label);
				label.backgroundStyle = designerOption.style;
				return label;
			}
			var _label = new IJunctionHostAlt(option.Text, _toConnectingLine(designerOption));
			_label.backgroundStyle = designerOption.style;
			_label.junctionLayouter = new ShapeJunctionLayouter(designerOption, _label);
			return _label;
		}
	}
}
