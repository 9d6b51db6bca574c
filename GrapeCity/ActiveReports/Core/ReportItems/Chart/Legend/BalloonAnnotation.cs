/*
 * Draws a legend symbol as a square path annotation built from two path expressions, pinned at the
 * center of the symbol's rectangle with a fixed black stroke, then laid out and rendered.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class BalloonAnnotation : LegendSymbolView
    {
        private IStyle2 strokeStyle;

        public BalloonAnnotation(ILegendItemView owner) : base(owner, null, null)
        {
            // Built once per instance and reused on every render, so the stroke stays black at
            // width 1.0.
            strokeStyle=StyleBuilder._buildStrokeStyle(default(double?), "black", 1.0, null, default);
        }

        public override void _render(IChartRenderer renderer, IRenderContext context)
        {
            var bounds = _getRectangle();
            {
                renderer.beginTransform();
                var paths = new System.Collections.Generic.List<IPath> { PathBuilder2._defaultPathBuilder._buildPathFromExpression("0.0,-0.25") , PathBuilder2._defaultPathBuilder._buildPathFromExpression("0.25,0.0") };
                renderer.restoreTransform();
                {
                    var annotation = new PathAnnotation()
                    {
                        position = default,
                    };
                    // Used for both width and height, so the annotation stays square whatever
                    // shape the rectangle has.
                    var size = MathHelper.huy(bounds.width, bounds.height);
                    annotation.paths=paths;
                    annotation.width=size;
                    annotation.height=size;
                    annotation.join=GeometryFactory.buildPoint(.0, .0);
                    annotation._applyCustomStyle(strokeStyle);
                    annotation._bindAttachmentAgent(new FixedPointAttachment(bounds.center));
                    // Layout runs before render, each with its own new RenderState.
                    annotation._layout(renderer,new RenderState());
                    annotation._render(renderer,new RenderState());
                }
            }
        }
    }
}
