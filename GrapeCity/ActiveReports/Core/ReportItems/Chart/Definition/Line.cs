using System.Security.Permissions;
using GrapeCity.ActiveReports.PageReportModel.Validation;
using GrapeCity.Enterprise.Data.Expressions;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Defines the connecting line for a data point.
    /// </summary>
    [System.Serializable]
    public class Line
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="Line"/> class.
        /// </summary>
        public Line()
        {
            // A default line inherits style, width and color; the backing fields are set directly
            // so the setter checks are not run on these values.
            _style = "Inherit";
            _width = "Inherit";
            Color = "Inherit";
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="Line"/> class.
        /// </summary>
        /// <param name="style">The connecting line style.</param>
        /// <param name="width">The connecting line width.</param>
        /// <param name="color">The connecting line color.</param>
        public Line(ExpressionInfo style, ExpressionInfo width, ExpressionInfo color)
        {
            // This constructor also writes the fields directly, so style and width passed here are
            // not validated.
            _style = style;
            _width = width;
            Color = color;
        }

        private ExpressionInfo _style;
        private ExpressionInfo _width;

        /// <summary>
        /// Defines style of the line.
        /// </summary>
        public ExpressionInfo Style
        {
            get => _style;
            set
            {
                // Only values accepted as a LineStyle are stored; a rejected value leaves the
                // previous style.
                ValidationUtils.ValidateEnum(value, typeof(LineStyle));
                _style = value;
            }
        }

        /// <summary>
        /// Defines the line color.
        /// </summary>
        public ExpressionInfo Color { get; set; }

        /// <summary>
        /// Defines the line width.
        /// </summary>
        public ExpressionInfo Width
        {
            get => _width;
            set
            {
                // The width must be a valid length, such as "1pt", before it is stored.
                ValidationUtils.ValidateLength(value);
                _width = value;
            }
        }
    }
}
