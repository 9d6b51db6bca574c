/*
 * Works out where a link between two nodes of a radial Sankey plot starts and ends, as polar
 * points, and how wide its curve is in radians. The start uses the link's order among the source
 * node's links, and the end uses its order among the target node's links. Both link lists and the
 * radians-per-weight scale are computed on first use and then cached in fields. Cached values are
 * not refreshed if the plot's nodes or weights change later.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class SankeyLinkGeometry : SankeyLinkBase
  {
    private FlowNodeView sourceNode;
    private FlowNodeView targetNode;
    /// <summary>
    /// Angular size of one unit of weight, shared by every curve width. It is computed once from
    /// the source node's plot view.
    /// </summary>
    private double? radianPerWeight;
    private List<SankeyFlowView2> sourceLinks;
    private List<SankeyFlowView2> targetLinks;

    public SankeyLinkGeometry(FlowNodeView source, FlowNodeView target)
    {
      sourceNode = source;
      targetNode = target;
    }

    public IPolarPoint _getStartCoordinateValue(SankeyFlowView2 link)
    {
      return GetCoordinate(link, link._source, GetSourceLinks());
    }

    public IPolarPoint _getEndCoordinateValue(SankeyFlowView2 link)
    {
      return GetCoordinate(link, link._target, GetTargetLinks());
    }

    /// <summary>
    /// The curve width is the link's shown weight times the cached scale. For example, weight 5 at
    /// 0.1 rad per unit gives 0.5 rad. When source and target are the same node object, the width
    /// is also multiplied by the EmbeddedArrays constant at 24.
    /// </summary>
    public double _getCurveWidthInRadian(SankeyFlowView2 link)
    {
      var unit = GetRadianPerWeight();

      if (link._source == link._target)
      {
        return link._getShowWeight() * EmbeddedArrays.GetDouble(24) * unit;
      }
      else
      {
        return link._getShowWeight() * unit;
      }
    }

    /// <summary>
    /// Returns null when the link is not in the given list.
    /// </summary>
    private IPolarPoint GetCoordinate(SankeyFlowView2 link, FlowNodeView node, List<SankeyFlowView2> links)
    {
      IPolarPoint location = node._getLocation().clone();
      var index = ArrayExtensions.indexOf(links, link);

      if (index < EmbeddedArrays.GetInt(0))
      {
        return null;
      }

      // The point starts back from the node's angle by the node's width divided by the constant at
      // 24. Its radius is put at the node's inner edge: the plot radius minus the node height.
      location._radian -= node._getWidthInRadian() / EmbeddedArrays.GetDouble(24);
      location._radius = node._sankeyPlotView()._getSankeyRadialCoordinateSystemView()._getRadius() - node._getHeightInRadius();

      // Each link before this one adds its full width, so links are stacked in list order. The
      // link itself adds only its width divided by the constant at 24, so changing the list order
      // moves every later link.
      for (var i = EmbeddedArrays.GetInt(0); i <= index; i += EmbeddedArrays.GetInt(1))
      {
        if (i == index)
        {
          location._radian += _getCurveWidthInRadian(ArrayExtensions.Get(links, i)) / EmbeddedArrays.GetDouble(24);
        }
        else
        {
          location._radian += _getCurveWidthInRadian(ArrayExtensions.Get(links, i));
        }
      }

      return location;
    }

    private List<SankeyFlowView2> GetSourceLinks()
    {
      if (sourceLinks == null)
      {
        sourceLinks = CollectLinks(sourceNode);
      }

      return sourceLinks;
    }

    private List<SankeyFlowView2> GetTargetLinks()
    {
      if (targetLinks == null)
      {
        targetLinks = CollectLinks(targetNode);
      }

      return targetLinks;
    }

    /// <summary>
    /// Matches links on the node's _value rather than object identity, so any node view with an
    /// equal value counts. The nodes are visited in two reversed runs split around this node's
    /// position. Outcomes are checked before incomes for each node, and a link already in the list
    /// is not added again. The resulting order decides where each link sits along the node.
    /// </summary>
    private List<SankeyFlowView2> CollectLinks(FlowNodeView node)
    {
      var value = node._value;
      var links = new List<SankeyFlowView2>();
      var nodes = node._sankeyPlotView()._nodeViews;
      var index = ArrayExtensions.indexOf(nodes, node);

      foreach (var nodeView in ArrayExtensions.concat(
        ArrayExtensions.reverse(ArrayExtensions.slice(nodes, EmbeddedArrays.GetInt(0), index + EmbeddedArrays.GetInt(1))),
        ArrayExtensions.reverse(ArrayExtensions.slice(nodes, index + EmbeddedArrays.GetInt(1)))))
      {
        ArrayExtensions.forEach(nodeView._outcomes, outcome =>
        {
          if (outcome._target._value == value && ArrayExtensions.indexOf(links, outcome) < EmbeddedArrays.GetInt(0))
          {
            ArrayExtensions.Append(links, outcome);
          }
        });
        ArrayExtensions.forEach(nodeView._incomes, income =>
        {
          if (income._source._value == value && ArrayExtensions.indexOf(links, income) < EmbeddedArrays.GetInt(0))
          {
            ArrayExtensions.Append(links, income);
          }
        });
      }

      return links;
    }

    private double GetRadianPerWeight()
    {
      if (radianPerWeight == null)
      {
        var plotView = sourceNode._sankeyPlotView();
        var sweep = ToSweepRadian(plotView._getSankeyRadialPlotDefinition()._plotConfigOption.sweep);
        radianPerWeight = ComputeRadianPerWeight(plotView, sweep);
      }

      return ((double)radianPerWeight);
    }

    /// <summary>
    /// With a full sweep, the gap space is counted once per node. For example, with 4 nodes, a gap
    /// of 0.1 rad and a total weight of 20, the scale is (2π − 0.4) / 20 ≈ 0.294 rad. A partial
    /// sweep subtracts one fewer gap.
    /// </summary>
    private double ComputeRadianPerWeight(SankeyPlotView3 plotView, double? sweep)
    {
      var nodeViews = plotView._nodeViews;
      var nodeGap = GetNodeGap(plotView);
      var totalWeight = ArrayExtensions.reduce<double, FlowNodeView>(nodeViews, (sum, nodeView) => sum + nodeView._weight(), EmbeddedArrays.GetDouble(0));

      if (totalWeight == EmbeddedArrays.GetDouble(0))
      {
        return EmbeddedArrays.GetDouble(0);
      }

      double result;

      if (sweep == null || sweep >= HashHelper.TwoPi)
      {
        result = (HashHelper.TwoPi - nodeViews.Count * nodeGap) / totalWeight;
      }
      else
      {
        result = (sweep.Value - (nodeViews.Count - EmbeddedArrays.GetInt(1)) * nodeGap) / totalWeight;
      }

      // When gaps take up the whole sweep, the scale falls back to the same constant returned for
      // zero total weight, rather than a negative width.
      if (result <= EmbeddedArrays.GetDouble(0))
      {
        return EmbeddedArrays.GetDouble(0);
      }

      return result;
    }

    private double GetNodeGap(SankeyPlotView3 plotView)
    {
      return plotView._getSankeyRadialPlotDefinition()._nodeGapInRadian;
    }

    /// <summary>
    /// Sweeps at or above the constant at 18 are treated as a full circle. Smaller sweeps are read
    /// as degrees and converted to radians.
    /// </summary>
    private double ToSweepRadian(double sweep)
    {
      if (sweep >= EmbeddedArrays.GetDouble(18))
      {
        return HashHelper.TwoPi;
      }

      return HashHelper._degreeToRadian(sweep);
    }
  }
}
