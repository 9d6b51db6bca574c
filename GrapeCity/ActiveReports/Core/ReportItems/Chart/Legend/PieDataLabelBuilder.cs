/*
 * Builds and places the data labels of pie and polar-style point views. BuildLabels asks
 * CreateLabel for one label per filtered point, keeps the non-null ones and hands each back to its
 * point through _dataLabelView. CreateLabel works out an anchor position and an angle: for donut
 * points from the slice's mid angle, for other points from their x and y scale values. Rendering
 * happens only when the context asks for labels; LayoutLabels first lays out each label and
 * spreads the labels around the plot centre, and then they are rendered.
 */
using System.Collections.Generic;


namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class PieDataLabelBuilder<T0, T1, T2> : LabelBuilderBase<T0, T1, T2, IPieSliceView> where T0 : CartesianPlotView3 where T1 : ILabelTemplate where T2 : IDataLabelDefinition, IDataSource<T1>
    {


        public PieDataLabelBuilder (T0 owner, T2 definition) : base (owner, definition)
        {
        }


        protected override List<IPieSliceView> BuildLabels ()
        {
            var ari_items = new List<IPieSliceView>();

            foreach (var ary_view in _owner._filterPointViews ())
            {
                var arl_view = CreateLabel (ary_view);

                // A point with no label text, or whose scale values are missing or NaN, gets null
                // here and is left without a label view.
                if (arl_view != null)
                {
                    ArrayExtensions.Append (ari_items, arl_view);

                    ary_view._dataLabelView (arl_view);
                }
            }

            return ari_items;
        }


        protected override IPieSliceView CreateLabel (IPointView2 pointView)
        {
            ITextContent ari_dataLabel = pointView._dataLabel ();

            if (ari_dataLabel == null)
            {
                return null;
            }

            var ari_dataOption = pointView._getTextOption () as DataLabelModel;

            // Donut points are tested before the general IPointView branch, so a donut point
            // always takes this path.
            if (pointView is DonutPointView)
            {
                var arf_bar = pointView as DonutPointView;

                // The label anchor sits at the slice's mid angle; for example, a start of 30 and a
                // sweep of 60 give 60.
                double arg_midAngle = arf_bar._getStartAngle () + arf_bar._getSweepAngle () / 2.0;
                var arj_rect = arf_bar._getPlotView ()._getLayoutView ()._rectangle ();

                double arh_rad = arf_bar._getRadius ();
                var arb_coord = arf_bar._getPointCoordOnDonutShape (arg_midAngle, arh_rad);

                // The base offset is one twenty-fourth of the shorter side of the plot rectangle,
                // plus the option offset with NaN counted as 0; a 480 by 240 rectangle with an
                // offset of 5 gives 10 + 5 = 15.
                double ari_offset = (arj_rect.width < arj_rect.height ? arj_rect.width / 24.0 : arj_rect.height / 24.0) + (NumberUtil.isNaN (ari_dataOption.offset) ? 0.0 : ari_dataOption.offset);
                var ark_legendColor = arf_bar._getLegendColor ();
                // When the point has no legend color, the series color is used instead.
                if (ark_legendColor is null)
                {
                    ark_legendColor = arf_bar._getCartesianSeriesView ()._getSeriesColor ();
                }
                var ark_plotView = arf_bar._getPlotView () as BarPlotView;
                return new ChartLabel (ari_dataOption, arf_bar, arg_midAngle, ari_offset, arb_coord.x, arb_coord.y, ari_dataLabel, ark_plotView, ark_legendColor);
            }

            if (pointView is IPointView)
            {
                var arm_point = pointView as IPointView;

                var ard_series = arm_point._getCartesianSeriesView ()._getCartesianGroupView ();
                var arn_xAxis = ard_series._xAxisView ();
                var arq_xSclValue = ard_series._getXScaleValue (arm_point);

                var aro_yAxis = ard_series._yAxisView ();
                var arc_ySclValue = ard_series._getYScaleValue (arm_point);

                // In the trigonometry below, the x scale value is used as a radius and the y scale
                // value as an angle.
                var arg_xSclVal = arn_xAxis._scaleModel._value (arq_xSclValue);

                double? ary_ySclVal;
                // For range points the label follows the larger of the lower and upper y values;
                // all other points use upper y.
                if (arm_point._isRangePointView ())
                {
                    var arx_ySclValArray = new double?[] { arc_ySclValue.lowerY, arc_ySclValue.upperY };
                    ary_ySclVal = aro_yAxis._scaleModel._value (MathHelper.max (arx_ySclValArray));
                }
                else
                {
                    ary_ySclVal = aro_yAxis._scaleModel._value (arc_ySclValue.upperY);
                }

                // If either coordinate is missing or NaN, this point gets no label.
                if ((arg_xSclVal.HasValue && !NumberUtil.isNaN (arg_xSclVal) && ary_ySclVal.HasValue && !NumberUtil.isNaN (ary_ySclVal)) == false)
                {
                    return null;
                }

                var arl_xOffset = ard_series._getXOffset ();
                // A missing x offset counts as 0, which leaves the centre at the series centre.
                double ari_xOffset = arl_xOffset.HasValue ? arl_xOffset.Value : 0.0;

                // The centre is shifted from the series centre along the point's angle by the x
                // offset times the radius; with an offset of 0 it stays at the series centre.
                double arj_barCenterX = ard_series.CenterX () + ari_xOffset * System.Math.Cos ((double) ary_ySclVal) * (double) arg_xSclVal;
                double ark_barCenterY = ard_series.CenterY () + ari_xOffset * System.Math.Sin ((double) ary_ySclVal) * (double) arg_xSclVal;

                double arh_degree = (double) ary_ySclVal;

                var arm_plotViewRect = ard_series._getCartesianPlotView ()._getLayoutView ()._rectangle ();
                double ari_offset = (arm_plotViewRect.width < arm_plotViewRect.height ? arm_plotViewRect.width / 24.0 : arm_plotViewRect.height / 24.0) + (NumberUtil.isNaN (ari_dataOption.offset) ? 0.0 : ari_dataOption.offset);

                // The anchor lies at the scaled radius along the angle, measured from that shifted
                // centre.
                double arg_pointX = arj_barCenterX + System.Math.Cos (arh_degree) * (double) arg_xSclVal;
                double arf_pointY = ark_barCenterY + System.Math.Sin (arh_degree) * (double) arg_xSclVal;

                var arb_legendColor = pointView._getLegendColor ();
                if (arb_legendColor is null)
                {
                    arb_legendColor = arm_point._getCartesianSeriesView ()._getSeriesColor ();
                }
                return new ChartLabel (ari_dataOption, pointView, arh_degree, ari_offset, arg_pointX, arf_pointY, ari_dataLabel, pointView._getPlotView (), arb_legendColor);
            }

            return null;
        }


        protected override void LayoutLabels (IChartRenderer renderer, IRenderContext context)
        {
            // useData is called on every layout pass, before any label is laid out.
            useData ();

            var arc_owner = _owner;
            var ard_rect = arc_owner._rectangle ();
            // Uses the same one-twenty-fourth-of-the-shorter-side base as CreateLabel, but taken
            // from the owner's rectangle.
            double arg_base = ard_rect.width < ard_rect.height ? ard_rect.width / 24.0 : ard_rect.height / 24.0;

            foreach (var aro_item in nqc)
            {
                aro_item._layoutLabel (renderer, context);
            }

            // Labels are laid out first, so arountCircle always receives labels that are already
            // laid out around the owner's centre.
            PieLabelArranger.arountCircle (nqc, arg_base, arc_owner._cx (), arc_owner._cy ());

            // For a BarPlotView owner, the layout and arrangement pass runs a second time on the
            // labels that were just arranged.
            if (arc_owner is BarPlotView)
            {
                foreach (var aro_item in nqc)
                {
                    aro_item._layoutLabel (renderer, context);
                }

                PieLabelArranger.arountCircle (nqc, arg_base, arc_owner._cx (), arc_owner._cy ());
            }
        }


        protected override void __nb50c70715eb4c08cb9cacfe3 (IChartRenderer renderer, IRenderContext context)
        {
            // When the context doesn't ask for labels, nothing is laid out or rendered.
            if (context._renderLabel)
            {
                LayoutLabels (renderer, context);

                foreach (var aro_item in nqc)
                {
                    aro_item._render (renderer, context);
                }
            }
        }


        public override IInterfaceQueryable queryInterface (string id)
        {
            // Only this id is answered, with the builder itself; every other id returns null
            // without consulting the base class.
            if (id == "79c695dc-bc8b-43f0-894a-d73d39c9f17c")
            {
                return this;
            }

            return null;
        }


    }
}
