/*
 * Lays out a node's data label around the node's polar location in a radial Sankey plot. It
 * measures the text, then chooses a screen position from the label's text position option: centred
 * inside the node band, outside the outer radius, or inside it. For outside and inside placement,
 * the corner of the text box anchored to the point depends on which angular band the normalised
 * angle falls in. The label element is laid out before its rectangle is read for the layout view
 * and rotation.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SankeyNodeLabel : LabelElementBase<FlowNodeView>
  {
    public SankeyNodeLabel(FlowNodeView owner, string text, DataLabelModel labelModel)
    : base(owner, text, labelModel)
    {
    }

    protected override FlowNodeView GetElement()
    {
      return _owner;
    }

    public override void _layout(IChartRenderer renderer, IRenderContext context)
    {
      GrapeCity.DataVisualization.Options.TextPosition textPosition = GetTextPosition(labelOptions);
      var maxWidth = GetMaxWidth(labelOptions);
      // Text is measured within the option's maximum width and a height limit taken from the
      // EmbeddedArrays constant at 31.
      var size = Measure(renderer, GeometryFactory.buildSize(maxWidth, EmbeddedArrays.GetDouble(31)))._size;
      var node = GetElement();
      var offset = labelOptions.offset;
      var coordinateSystem = node._sankeyPlotView()._getSankeyRadialCoordinateSystemView();
      // Normalised once here. GetNormalizedRadian later adjusts and normalises the derived points
      // again before choosing a band.
      var radian = coordinateSystem._normalizeRadian(node._getLocation()._radian);
      double? x = null;
      double? y = null;
      var rotation = GetRotationRadians(labelOptions);

      // Centre placement puts the anchor radially inside the node, by the node height divided by
      // the constant at 24. It then shifts the box back by its size divided by the same constant.
      // If no explicit rotation is set, the rotation follows the angle.
      if ((int)textPosition == EmbeddedArrays.GetInt(2))
      {
        IPolarPoint center = new PolarPoint2(node._getLocation()._radius - node._getHeightInRadius() / EmbeddedArrays.GetDouble(24), radian);
        var point = coordinateSystem._toPoint(center);
        x = point.x - size.width / EmbeddedArrays.GetDouble(24);
        y = point.y - size.height / EmbeddedArrays.GetDouble(24);

        if (rotation == null)
        {
          rotation = GetCenterRotation(center, coordinateSystem);
        }
      }
      else if ((int)textPosition == EmbeddedArrays.GetInt(1))
      {
        IPolarPoint outside = new PolarPoint2(node._getLocation()._radius + offset, radian);
        var angle = GetNormalizedRadian(outside, coordinateSystem);
        var point = coordinateSystem._toPoint(outside);

        if (angle >= EmbeddedArrays.GetDouble(0) && angle < MathHelper.PI / EmbeddedArrays.GetDouble(24))
        {
          x = point.x;
          y = point.y;
        }
        else if (angle >= MathHelper.PI / EmbeddedArrays.GetDouble(24) && angle < MathHelper.PI)
        {
          x = point.x - size.width;
          y = point.y;
        }
        else if (angle >= MathHelper.PI && angle < EmbeddedArrays.GetDouble(26) * MathHelper.PI / EmbeddedArrays.GetDouble(24))
        {
          x = point.x - size.width;
          y = point.y - size.height;
        }
        else if (angle >= EmbeddedArrays.GetDouble(26) * MathHelper.PI / EmbeddedArrays.GetDouble(24) && angle < EmbeddedArrays.GetDouble(24) * MathHelper.PI)
        {
          x = point.x;
          y = point.y - size.height;
        }
      }
      else if ((int)textPosition == EmbeddedArrays.GetInt(14))
      {
        IPolarPoint inside = new PolarPoint2(node._getLocation()._radius - offset, radian);
        var angle = GetNormalizedRadian(inside, coordinateSystem);
        var point = coordinateSystem._toPoint(inside);

        if (angle >= EmbeddedArrays.GetDouble(0) && angle < MathHelper.PI / EmbeddedArrays.GetDouble(24))
        {
          x = point.x - size.width;
          y = point.y - size.height;
        }
        else if (angle >= MathHelper.PI / EmbeddedArrays.GetDouble(24) && angle < MathHelper.PI)
        {
          x = point.x;
          y = point.y - size.height;
        }
        else if (angle >= MathHelper.PI && angle < EmbeddedArrays.GetDouble(26) * MathHelper.PI / EmbeddedArrays.GetDouble(24))
        {
          x = point.x;
          y = point.y;
        }
        else if (angle >= EmbeddedArrays.GetDouble(26) * MathHelper.PI / EmbeddedArrays.GetDouble(24) && angle < EmbeddedArrays.GetDouble(24) * MathHelper.PI)
        {
          x = point.x - size.width;
          y = point.y;
        }
      }

      // Any other text position, or an angle outside every band, leaves x and y null. The label
      // then gets no layout, view or rotation.
      if (x == null || y == null)
      {
        return;
      }

      GetLabelElement()._layout(renderer, GeometryFactory.buildRectangle(x.Value, y.Value, size.width, size.height), context);
      SetLayoutView(GetLabelElement()._getRectangle().center);
      SetRotation(rotation);
    }

    /// <summary>
    /// Within the band between PI / constant 24 and constant 26 × PI / constant 24, PI is added to
    /// the angle. This turns the text by half a turn there; outside that band the angle is returned
    /// unchanged.
    /// </summary>
    private double GetCenterRotation(IPolarPoint point, ISankeyPlotView coordinateSystem)
    {
      var angle = GetNormalizedRadian(point, coordinateSystem);

      if (angle > MathHelper.PI / EmbeddedArrays.GetDouble(24) && angle <= EmbeddedArrays.GetDouble(26) * MathHelper.PI / EmbeddedArrays.GetDouble(24))
      {
        angle += MathHelper.PI;
      }

      return angle;
    }

    private double GetNormalizedRadian(IPolarPoint point, ISankeyPlotView coordinateSystem)
    {
      var adjusted = coordinateSystem._adjustPolarCoordinateRadian(point);
      return coordinateSystem._normalizeRadian(adjusted._radian);
    }
  }
}
