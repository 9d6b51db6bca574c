/*
 * Holds one legend entry's measured size and the view that draws it, clamping negative dimensions
 * to 0.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendItem2
    {
        private double widthValue;
        private double heightValue;
        private ILegendItemView viewValue;

        public double width
        {
            get
            {
                return this.widthValue;
            }

            set
            {
                this.widthValue = value;
            }
        }

        public double height
        {
            get
            {
                return this.heightValue;
            }

            set
            {
                this.heightValue = value;
            }
        }

        public ILegendItemView view
        {
            get
            {
                return this.viewValue;
            }

            set
            {
                this.viewValue = value;
            }
        }

        /// <summary>
        /// Width and height are copied from size first and then clamped, so a size of (-5, 12)
        /// gives width 0 and height 12.
        /// </summary>
        public LegendItem2(ISize size, ILegendItemView view)
        {
            this.width = size.width;
            this.height = size.height;
            if (size.width < 0)
            {
                this.width = 0;
            }

            if (size.height < 0)
            {
                this.height = 0;
            }

            this.view = view;
        }
    }
}
