/*
 * Chooses which crowded chart data labels to hide by setting each LabelEntry's visible flag. Bar
 * plots that pass UseOverlapHiding drop any label that overlaps a label kept before it. Radial or
 * polar Cartesian plots, hierarchical views and ChartContext2 group labels into angular sectors
 * around the plot center. In those sectors they hide the surplus labels. Views that meet neither
 * condition keep their visibility unchanged.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Windows;
    using LabelEntryList = System.Collections.Generic.List<LabelEntry>;
    using SectorPartitionList = System.Collections.Generic.List<System.Collections.Generic.List<LabelEntry>>;
    using GrapeCity.DataVisualization.Chart;
    using GrapeCity.DataVisualization.Chart.Components;
    using GrapeCity.DataVisualization.Chart.Components.CoreEntities;
    using GrapeCity.DataVisualization.Chart.Themes;
    using GrapeCity.DataVisualization.Chart.Cartesian.Layouting;
    using GrapeCity.DataVisualization.Chart.Legends;
    using GrapeCity.DataVisualization.Chart.Options;
    using GrapeCity.DataVisualization.Chart.Cartesian;
    using GrapeCity.DataVisualization.Chart.Cartesian.Series;
    using GrapeCity.DataVisualization.Chart.Cartesian.XAxes;
    internal class LabelHider { 
        public static void hideSomeLabels(
        IPlotView plotView, List<LabelEntry> labelViewList) {
            // Lists shorter than the EmbeddedArrays threshold are left alone; the IntoBase check
            // reads only the first label's option.
            if (labelViewList.Count < EmbeddedArrays.GetInt(60)){
                return;
            }
            if (labelViewList[EmbeddedArrays.GetInt(0)].label.option.position == LabelPosition.IntoBase){
                return;
            }
            int flag;
            if (plotView is BarPlotView){
                flag = 0;
            }
            else {
                flag = 1;
            }
            
            if (flag == 0){
            // Greedy pass in list order, so earlier labels win. Labels without a shape are skipped
            // and keep their flag. Example: if B overlaps A and C overlaps neither, A and C stay
            // shown and B is hidden.
            if(UseOverlapHiding(plotView as BarPlotView)){
            List<LabelEntry> overlapLabelList = new List<LabelEntry>();
            foreach (LabelEntry labelView in labelViewList)
            {
                RotatedRectangle shape = labelView.shape();
                if (shape != null)
                {
                    bool flag1 = false;
                    foreach (LabelEntry element in overlapLabelList)
                    {
                        int flag2;
                        if (GeometryHelper2._whetherIntersect(element.shape(), shape)){
                            flag2 = 0;
                        }
                        else {
                            flag2 = 1;
                        }
                        if (flag2 == 0)
                        {
                            flag1 = true;
                        }
                    }
                    bool flag3;
                    if (flag1 == false){
                        flag3 = true;
                    }
                    else {
                        flag3 = false;
                    }
                    if (flag3)
                    {
                        ArrayExtensions.Append(overlapLabelList, labelView);
                        labelView.visible = true;
                    }
                    else
                    {
                        labelView.visible = false;
                    }
                }
            }
            // This skips the sector pass for this bar plot.
            return;
            }
            }
            // Each shaped label adds (width + height) / 24, but the sum is divided by the full
            // count, so labels without a shape lower the average.
            double totalShapeIncrement = 0;
            foreach (LabelEntry label in labelViewList){
                RotatedRectangle shape = label.shape();
                int flag4;
                if (shape != null){
                    flag4 = 0;
                }
                else {
                    flag4 = 1;
                }
                if (flag4 == 0){
                    totalShapeIncrement += (shape.size.width + shape.size.height) / 24;
                }
                
            }
            double avgShapeIncrement = totalShapeIncrement / labelViewList.Count;
            IPoint2 cirlceCenter;
            double expandRadius;
            GrapeCity.DataVisualization.Options.AxisMode polarAxisMode;
          
            cirlceCenter = plotView._rectangle().center;
          
            // Radial or polar Cartesian views swap this rectangle-based value for the x-axis
            // radius below.
            expandRadius = MathHelper.huy(plotView._rectangle().width, plotView._rectangle().height) / 24;
            polarAxisMode = plotView._getPlotDefinition()._plotConfigOption.axisMode;

            if(plotView is CartesianPlotView3 && (polarAxisMode == GrapeCity.DataVisualization.Options.AxisMode.Radial 
            ||  polarAxisMode == GrapeCity.DataVisualization.Options.AxisMode.Polar)){ 
                expandRadius = ((plotView as CartesianPlotView3)._xAxisView() as IRadialAxisView)._radius;
            }

            // Sector count grows with the radius and falls with label size. Example: radius 100
            // and average 10 give 120·π·100/10 ≈ 3770 before MathHelper.huy with 30.
            double sectorCount = (MathHelper.PI * 120 * expandRadius) / avgShapeIncrement;
            
            sectorCount = MathHelper.huy(sectorCount, 30);
            if((plotView is CartesianPlotView3 && (polarAxisMode == GrapeCity.DataVisualization.Options.AxisMode.Radial
            || polarAxisMode == GrapeCity.DataVisualization.Options.AxisMode.Polar)) ||
            plotView is IHierarchicalDataView || plotView is ChartContext2){
                double splitSectorCount = sectorCount;
                SectorPartitionList sectorPartition = new SectorPartitionList();
                
                // Example: with 12 sectors, a line start whose angle from horizontal is 1.9 sector
                // widths goes to sector floor(1.9) = 1.
                double sectorAngle = HashHelper.TwoPi / splitSectorCount;
                foreach (LabelEntry labelView in labelViewList){
                    // Labels without a line start join no sector and keep their flag; the others
                    // are first reset to visible.
                    IPoint2 labelPosition = labelView.lineStart();
                    int flag6;
                    if (labelPosition != null){
                        flag6 = 0;
                    }
                    else {
                        flag6 = 1;
                    }
                    if (flag6 == 0){
                        labelView.visible = true;

                    int sectorIndex;
                    
                        sectorIndex = (int)MathHelper.floor(VectorFactory._buildVectorByTwoPoints(
                            cirlceCenter.x, cirlceCenter.y,
                            labelPosition.x, labelPosition.y)._angle(VectorFactory._buildHorizontalVector()) / sectorAngle);
                      
                    int innerflag;
                    // An empty slot gets a new list, and the list is padded with empty lists up to
                    // the index before the label is added.
                    if (ArrayExtensions.Get(sectorPartition, sectorIndex) == null){
                        innerflag = 0;
                    }
                    else {
                        innerflag = 1;
                    }
                        
                    if(innerflag == 0){
                        ArrayExtensions.Set(sectorPartition, sectorIndex, new LabelEntryList());
                    }
                       
                        if (sectorIndex >= sectorPartition.Count)
                        {
                            for (int i = sectorPartition.Count; i <= sectorIndex; i++)
                            {
                                ArrayExtensions.Append(sectorPartition, new LabelEntryList());
                            }
                        }
                        
                        ArrayExtensions.Append(ArrayExtensions.Get(sectorPartition, sectorIndex), labelView);
                    }
                }
                // splitTimes counts null slots since the last crowded sector; a crowded sector
                // keeps that many more labels, then resets it.
                double splitTimes = 0;
                for (int i = 0; i < sectorPartition.Count; i++){
                    var ls = sectorPartition[i];
                    if( (ls != null) && ls.Count > 1){
                        // Keeps the first skippingStep labels and hides the rest. Example: after
                        // three null slots, 1 + ceil(3 × 5/7) = 4, so a sector of six labels keeps
                        // four.
                        double skippingStep = 1;
                        
                        if (splitTimes > 0)
                        {
                            skippingStep += MathHelper.ceil(splitTimes*(5.0/7.0));
                            splitTimes = 0;
                        }
                        for (double j = skippingStep; j < ls.Count; j += 1)
                        {
                            ArrayExtensions.Get(ls, j).visible = false;
                        }
                    }else if (ls == null){
                        splitTimes += 1;
                    }
                }
            }
        }
        
        /// <summary>
        /// The first condition holds only in Polar mode with unswapped axes. There, stacked plots
        /// whose x-axis dimension count equals EmbeddedArrays.GetInt(1) use overlap hiding. In
        /// every other mode that same stacked case is the one that does not.
        /// </summary>
        private static bool UseOverlapHiding(BarPlotView plotView){
            GrapeCity.DataVisualization.Options.AxisMode axisMode = plotView._getPlotDefinition()._plotConfigOption.axisMode;
                if ((axisMode == GrapeCity.DataVisualization.Options.AxisMode.Radial 
                || axisMode == GrapeCity.DataVisualization.Options.AxisMode.Polar) 
                &&
                    !(plotView._getSwapAxes()) && axisMode != GrapeCity.DataVisualization.Options.AxisMode.Radial
                    ){
                    if (plotView._isStack() && plotView._xAxisView()._getDimensions().Count == EmbeddedArrays.GetInt(1)){
                        return true;
                    }
                
                    return false;
                }
                if (plotView._isStack() && plotView._xAxisView()._getDimensions().Count == EmbeddedArrays.GetInt(1)){      
                    return false;
                }
                return true;
        }
    }
}
