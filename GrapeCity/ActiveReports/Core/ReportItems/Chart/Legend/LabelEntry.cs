/*
 * Wraps one chart data label so a layout pass can move it without changing the label until asked.
 * init snapshots the label's rotated shape (as a clone) and its bounding box, and zeroes the
 * stored offset and velocity. translate moves the snapshot and adds to the stored offset. update
 * then applies the total to the label once and takes a new snapshot, so translate calls take
 * effect only through a later update.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    using System.Collections.Generic;
    using System.Windows;
    using GrapeCity.DataVisualization.Chart.Components;
    using GrapeCity.DataVisualization.Chart.Components.CoreEntities;
    using GrapeCity.DataVisualization.Chart.Styling;
    using GrapeCity.DataVisualization.Chart.Options;
    using GrapeCity.DataVisualization.Chart;

    internal class LabelEntry{

        DataLabelView3 labelField;
        /// <summary>
        /// Offset gathered since the last init, in two slots addressed through EmbeddedArrays
        /// indices; update applies it and init resets it.
        /// </summary>
        List<double> translation;
        RotatedRectangle rotatedShape;
        IRectangle boundingBox;
        Vector2D velocityVector;

        bool isVisible;

        public DataLabelView3 label
        {
            get
            {
                return this.labelField;
            }

            set
            {
                this.labelField = value;
            }
        }
        public Vector2D velocity
        {
            get
            {
                return this.velocityVector;
            }

            set
            {
                this.velocityVector = value;
            }
        }

        public bool visible
        {
            get
            {
                return this.isVisible;
            }

            set
            {
                this.isVisible = value;
            }
        }

        public LabelEntry(DataLabelView3 labelView){
            this.visible = true;
            
            this.label = labelView;

            this.init();
        }
        /// <summary>
        /// An unset overlap flag reads as not hidden; the setter writes straight to the label, so
        /// init and update do not undo it.
        /// </summary>
        public bool hidden{
            get{
                int flag;
                if (this.label._getOverlap().HasValue){
                    flag = 0;
                }
                else {
                    flag = 1;
                }
                if (flag == 0)
                {
                    return this.label._getOverlap().Value;
                }else{
                    return false;
                }
            }
            set{
                
                 this.label._setOverlap(value);
            }
        }

        /// <summary>
        /// Runs again after every update, dropping any pending offset; a label without a shape
        /// leaves rotatedShape null.
        /// </summary>
        public void init(){
            RotatedRectangle shape = this.label._rectangleShape();
            if (shape != null)
            {
                this.rotatedShape = shape.clone() as RotatedRectangle;
            }
            else
            {
                this.rotatedShape = null;
            }

            this.boundingBox = this.label._getBoundingRectangle();
            
            this.translation = new System.Collections.Generic.List<double>(){0,0};

            this.velocity = VectorFactory._buildVector(0,0);
        }

        public IRectangle box(){
            return this.boundingBox;
        }

        public RotatedRectangle shape(){
            
            return this.rotatedShape;
        }

        /// <summary>
        /// Center of the snapshot box, so it follows translate calls; null when the label has no
        /// box.
        /// </summary>
        public IPoint2 position()
        {

            if (this.boundingBox != null)
            {
                return this.boundingBox.center;
            }
            else { return null; }
            
        }

        /// <summary>
        /// Read from the label itself, so it does not reflect offsets that update has not yet
        /// applied.
        /// </summary>
        public IPoint2 lineStart()
        {

           return this.label._lineStart();
        }
        

        /// <summary>
        /// Null box or shape parts are skipped. Example: translate(3, 0) then translate(2, -1)
        /// leaves an offset of (5, -1).
        /// </summary>
        public void translate(double dx, double dy)
        {
            this.translation[EmbeddedArrays.GetInt(0)] += dx;
            this.translation[EmbeddedArrays.GetInt(1)] += dy;
            if (this.boundingBox != null)
            {
                this.boundingBox.left += dx;
                this.boundingBox.top += dy;
            }
            int flag;
            if (this.rotatedShape != null)
            {
                flag = 0;
            }
            else
            {
                flag = 1;
            }

            if (flag == 0)
            {
                this.rotatedShape._translate(dx, dy);
            }

        }

        /// <summary>
        /// Sends the whole offset in one call, skipping it when both parts are zero, then resets
        /// the snapshot, offset and velocity through init.
        /// </summary>
        public void update() {

            if (this.translation[EmbeddedArrays.GetInt(0)] != 0 || this.translation[EmbeddedArrays.GetInt(1)] != 0)
            {
                this.label._translate(this.translation[EmbeddedArrays.GetInt(0)], this.translation[EmbeddedArrays.GetInt(1)]);
            }

            this.init();
        }
    }
}
