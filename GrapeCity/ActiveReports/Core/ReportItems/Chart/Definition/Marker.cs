using System;
using System.Security.Permissions;
using GrapeCity.ActiveReports.PageReportModel;
using GrapeCity.ActiveReports.PageReportModel.Validation;
using Expr = GrapeCity.ActiveReports.PageReportModel.Expr;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition
{
    /// <summary>
    /// Defines the marker for a data point.
    /// </summary>
    [System.Serializable]
    public sealed class Marker
    {
        /// <summary>
        /// Both opacities start fully opaque and the marker size starts at 10.
        /// </summary>
        private double _opacity = 1;
        private double _borderOpacity = 1;
        private int _size = 10;

        /// <summary>
        /// Defines the fill and border of the marker.
        /// </summary>
        public Style Style { get; set; } = new Style();

        /// <summary>
        /// The opacity of the marker.
        /// </summary>
        public double Opacity
        {
            get => _opacity;
            set
            {
                // Opacity outside 0 to 1 is rejected, and the old value is kept.
                ValidationUtils.ValidateDouble(value, 0, 1);
                _opacity = value;
            }
        }
        /// <summary>
        /// The opacity of the marker border.
        /// </summary>
        public double BorderOpacity
        {
            get => _borderOpacity;
            set
            {
                // Same 0 to 1 rule as Opacity, applied to the border only.
                ValidationUtils.ValidateDouble(value, 0, 1);
                _borderOpacity = value;
            }
        }

        /// <summary>
        /// Specifies the marker shape.
        /// </summary>
        public MarkerShape Shape { get; set; }

        /// <summary>
        /// Specifies the size of the marker in unit of measurement.
        /// </summary>
        /// <exception cref="T:System.ArgumentOutOfRangeException">Setter: The size value is less than zero.</exception>
        /// <value><para>Size of the marker in unit of measurement.</para></value>
        public int Size
        {
            get => _size;
            set
            {
                // Zero is allowed and hides nothing by itself; only negative sizes throw.
                if (value < 0)
                    throw new ArgumentOutOfRangeException(string.Format(Resources.PositiveValueRequiredMessage));
                _size = value;
            }
        }

        /// <summary>
        /// Specifies a value that indicates whether to display marker.
        /// </summary>
        public bool Visible { get; set; }
    }
}
