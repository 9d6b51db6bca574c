/*
 * Places a Sankey node's data label relative to the node's rectangle. _layout measures the text
 * within the maximum width and then picks the label's top-left corner. CENTER text is centred on
 * the rectangle; otherwise the placement chooses a side, and OUTSIDE puts the text beyond that
 * edge while other positions keep it inside, with the offset as the gap. The label element is then
 * laid out at that rectangle, and its centre and rotation are stored.
 */
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class SankeyNodeLabel2 : LabelElementBase<NodeView2>
	{
        #region Constructors
		public SankeyNodeLabel2(NodeView2 owner, string key, DataLabelModel dataSource) : base(owner, key, dataSource)
		{
		}

        #endregion  // Constructors

		#region Overrides (ChartElement)
		protected override NodeView2 GetElement()
		{
			return this._owner;
		}

        #endregion  // Overrides (ChartElement)

        #region Overrides (DiagramComponent)
		public override void _layout(IChartRenderer canvas, IRenderContext stylesheet)
		{
			var rectangle = this.GetElement()._getRectangle();
			TextPosition textPosition = this.GetTextPosition(this.labelOptions);
			Placement placement = this.labelOptions.placement;
			Position position = this.GetPosition(placement);
			double width = this.GetMaxWidth(this.labelOptions);
			double offset = this.labelOptions.offset;
			// Height is unbounded, so only the maximum width limits the text and causes wrapping.
			var textSize = this.Measure(canvas, GeometryFactory.buildSize(width, double.PositiveInfinity))._size;
			// These defaults put the label at the rectangle's top-left when the position matches
			// none of the four sides.
			double x = rectangle.left;
			double y = rectangle.top;

			if (textPosition == TextPosition.CENTER)
			{
				var center = rectangle.center.clone();
				x = center.x - textSize.width / 2;
				y = center.y - textSize.height / 2;
			}
			else if (position == Position.TOP)
			{
				var leftTop = GeometryFactory.buildPoint(rectangle.left + rectangle.width / 2, rectangle.top);
				x = leftTop.x - textSize.width / 2;
				// With top 100, text height 12 and offset 4, OUTSIDE gives y = 84 above the node,
				// and the other case gives y = 104 inside it.
				if (textPosition == TextPosition.OUTSIDE)
				{
					y = leftTop.y - textSize.height - offset;
				}
				else
				{
					y = leftTop.y + offset;
				}
			}
			else if (position == Position.LEFT)
			{
				var leftMiddle = GeometryFactory.buildPoint(rectangle.left, rectangle.top + rectangle.height / 2);
				y = leftMiddle.y - textSize.height / 2;
				if (textPosition == TextPosition.OUTSIDE)
				{
					x = leftMiddle.x - textSize.width - offset;
				}
				else
				{
					x = leftMiddle.x + offset;
				}
			}
			else if (position == Position.RIGHT)
			{
				var rightMiddle = GeometryFactory.buildPoint(rectangle.right, rectangle.top + rectangle.height / 2);
				y = rightMiddle.y - textSize.height / 2;
				if (textPosition == TextPosition.OUTSIDE)
				{
					// Mirrors the left side: with right edge 200, text width 30 and offset 5,
					// OUTSIDE gives x = 205, and the other case gives x = 170.
					x = rightMiddle.x + offset;
				}
				else
				{
					x = rightMiddle.x - textSize.width - offset;
				}
			}
			else if (position == Position.BOTTOM)
			{
				var bottomCenter = GeometryFactory.buildPoint(rectangle.left + rectangle.width / 2, rectangle.bottom);
				x = bottomCenter.x - textSize.width / 2;
				if (textPosition == TextPosition.OUTSIDE)
				{
					y = bottomCenter.y + offset;
				}
				else
				{
					y = bottomCenter.y - textSize.height - offset;
				}
			}

			// The element must be laid out first, because the layout view reads the centre of the
			// rectangle just assigned.
			this.GetLabelElement()._layout(canvas, GeometryFactory.buildRectangle(x, y, textSize.width, textSize.height), stylesheet);
			this.SetLayoutView(this.GetLabelElement()._getRectangle().center);
			this.SetRotation(this.GetRotationRadians(this.labelOptions));
		}

        #endregion  // Overrides (DiagramComponent)
	}
}
