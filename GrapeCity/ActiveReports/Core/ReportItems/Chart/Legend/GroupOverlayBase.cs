/*
 * After the base builds its item views, adds one overlay item per group view, anchored at the
 * coordinate parsed from the option's pointPath and created by CreateOverlayItem.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal abstract class GroupOverlayBase<T0, T1, T2> : AnnotationOverlayContainer<T0, T1, T2> where T0 : CartesianPlotView3 where T1 : IAnnotation2 where T2 : IOverlayDefinition, IDataSource<T1>
    {
        protected IExpression pointBuilder;


        protected abstract IPointContainerView CreateOverlayItem (IPoint anchor, GroupView groupView);


        public GroupOverlayBase (T0 owner, T2 definition, IExpression anchor) : base (owner, definition)
        {
            pointBuilder = anchor;
        }


        public override void _buildOverlayItemViews ()
        {
            base._buildOverlayItemViews ();

            foreach (var arc_groupView in _getGroupViews ())
            {
                var arg_option = _getOption ();
                string ark_pointPath = null;
                ark_pointPath = arg_option.pointPath;

                var arl_anchor = ChartGeometryHelpers._parseCoordinateValue (ark_pointPath);

                // A path that does not parse ends the loop, leaving this group and every later
                // group without an item.
                if (arl_anchor == null)
                {
                    break;
                }

                var arh_annotationOverlayItemView = CreateOverlayItem (arl_anchor, arc_groupView);
                _getAnnotationOverlayItemViews ().Add (arh_annotationOverlayItemView);
            }
        }


    }
}
