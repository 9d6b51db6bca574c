/*
 * Models a straight-line chart annotation whose endpoints come from an attachment agent. BindAgent
 * asks the provider for a "LineTransformInfo" agent, and LayoutContent resets the geometry to a
 * new PointRange. LayoutAttachment then updates whatever line object transformInfo holds, using
 * the agent's endpoints. RenderContent, _contains and _getBoundingRectangle all read those
 * endpoints back through _getLineTransformInfo, and each does nothing, or returns null or false,
 * when the geometry is missing.
 */
using System;
using System.Linq;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class LineAnnotation : ChartItemBase<ILine>, IBoundingRectangleProvider2, IInterfaceQueryable
  {
		/// <summary>
		/// Returns transformInfo only when it is an ILine, so callers get null rather than a failed
		/// cast for any other geometry.
		/// </summary>
		public ILine _getLineTransformInfo()
		{
			if (transformInfo is ILine)
				return transformInfo as ILine;
			else
				return null;
		}

    /// <summary>
    /// Only transformInfo is copied onto the new instance, through its own clone().
    /// </summary>
    public override IAnnotation _clone()
    {
			LineAnnotation r = new LineAnnotation();

      if (transformInfo != null)
        r.transformInfo = transformInfo.clone();

      return r;
    }

    /// <summary>
    /// The agent is bound to this annotation before it is returned; a null provider or no matching
    /// agent leaves the annotation unbound and returns null.
    /// </summary>
    public override IAttachmentAgent BindAgent(IAttachmentAgentProvider provider)
    {
      if (provider != null)
      {
        IAttachmentAgent attachmentAgent = provider._queryAttachmentAgent("LineTransformInfo", this);

        if (attachmentAgent != null)
        {
          _bindAttachmentAgent(attachmentAgent);
          return attachmentAgent;
        }
      }

      return null;
    }

    protected override void LayoutContent(IChartRenderer renderer, IRenderContext context)
    {
      transformInfo = new PointRange();
    }

    protected override void LayoutAttachment(IChartRenderer renderer, IAttachmentAgent agent, IRenderContext context)
    {
      if (agent is LineAttachmentAgentBase)
      {
        ILineEndpoints attachmentInfo = (agent as LineAttachmentAgentBase).lineAttachmentInfo(this);

        // Equal endpoints would give a zero-length direction, so such a line is dropped by
        // clearing transformInfo, and rendering then skips it.
        if (attachmentInfo != null && !attachmentInfo.start.equalsWith(attachmentInfo.end))
        {
          ILine transform = _getLineTransformInfo();

          // Direction runs from start to end, e.g. start (1,2) and end (4,6) give (3,4); it and
          // its reverse go to ComputeConnectionPoint to place both endpoints.
          Vector2D direction = VectorFactory._buildVector(attachmentInfo.end.x - attachmentInfo.start.x, attachmentInfo.end.y - attachmentInfo.start.y);
          Vector2D interDirection = direction._reverse();

          transform._updateLocation(ComputeConnectionPoint(attachmentInfo.start, direction, interDirection), ComputeConnectionPoint(attachmentInfo.end, direction, interDirection));
        }
        else
          transformInfo = null;
      }
    }

    protected override void RenderContent(IChartRenderer renderer, IRenderContext context)
    {
      ILine transform = _getLineTransformInfo();

      if ((transform != null))
      {
        IPoint2 _start = null, _end = null;

        _start = transform._getStart();
        _end = transform._getEnd();

        if (_start != null && _end != null)
        {
          renderer.drawLine(_start.x, _start.y, _end.x, _end.y, null, null);
        }
      }
      
    }

		public override IInterfaceQueryable queryInterface(string interfaceName)
		{
			// One looked-up interface name gets a ClonedBounds wrapper of this annotation; any
			// other name is passed to the base class.
			if (interfaceName == ResourceStrings.LookupString("", 58782))
				return ClonedBounds.Pack(this);

			return base.queryInterface(interfaceName);
		}

    public override bool _contains(double x, double y)
    {
      var transform = _getLineTransformInfo();

      if (transform != null)
      {
        IPoint2 _start = transform._getStart();
        IPoint2 _end = transform._getEnd();
        var _annotationStyle = this._annotationStyle();
        // The hit tolerance is the annotation's stroke width, or 6 when there is no style or no
        // width. A point hits the line when the value _pointToLine gives for it is below that
        // tolerance.
        double? _strokeWidth = _annotationStyle != null && _annotationStyle.strokeWidth.HasValue ? _annotationStyle.strokeWidth : 6;

        if (_start != null && _end != null)
        {
          return GeometryHelper3._pointToLine(_start.x, _start.y, _end.x, _end.y, x, y) < _strokeWidth;
        }
      }

      return false;
    }

    /// <summary>
    /// The box spans the two endpoints, e.g. start (5,1) and end (2,4) give left 2, top 1, width 3,
    /// height 3. It is virtual, so subclasses that draw wider shapes can enlarge it.
    /// </summary>
    public virtual IRectangle _getBoundingRectangle()
    {
      var transform = _getLineTransformInfo();

      if (transform != null)
      {
        if (transform._getStart() != null && transform._getEnd() != null)
        {
          var left = Math.Min(transform._getStart().x, transform._getEnd().x);
          var top = Math.Min(transform._getStart().y, transform._getEnd().y);
          var width = Math.Max(transform._getStart().x, transform._getEnd().x) - left;
          var height = Math.Max(transform._getStart().y, transform._getEnd().y) - top;

          return GeometryFactory.buildRectangle(left, top, width, height);
        }
      }

      return null;
    }
	}
}
