namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Цвет в формате RGB (0-255 для каждого основного цвета).
    /// </summary>
    internal class CssColor : ColorBase, IRgbColor, IColorBase
    {
        /// <summary>
        /// Цвет красный.
        /// </summary>
        private double red;

        /// <summary>
        /// Цвет зеленый.
        /// </summary>
        private double green;

        /// <summary>
        /// Цвет синий.
        /// </summary>
        private double blue;

        /// <summary>
        /// Gets red color. Value in (0; 255).
        /// </summary>
        public double Red
        {
            get
            {
                return red;
            }

            private set
            {
                red = value;
            }
        }

        /// <summary>
        /// Gets green color. Value in (0; 255).
        /// </summary>
        public double _green
        {
            get
            {
                return green;
            }

            private set
            {
                green = value;
            }
        }

        /// <summary>
        /// Gets blue color. Value in (0; 255).
        /// </summary>
        public double Blue
        {
            get
            {
                return blue;
            }

            private set
            {
                blue = value;
            }
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="CssColor"/> class.
        /// </summary>
        /// <param name="red">Red color.</param>
        /// <param name="green">Green color.</param>
        /// <param name="blue">Blue color.</param>
        /// <param name="alpha">Alpha transparent.</param>
        public CssColor(double red, double green, double blue, double alpha = 1)
            : base(alpha)
        {
            Red = HashHelper._clamp(red, 0, 255);
            _green = HashHelper._clamp(green, 0, 255);
            Blue = HashHelper._clamp(blue, 0, 255);
        }

        /// <summary>
        /// CSS corresponding to this color.
        /// </summary>
        /// <returns>A string representation of this color.</returns>
        public override string _toCss()
        {
            double alpha = MathHelper.round(_alpha * 255);
            if (alpha > 254)
            {
                return "#" + StringUtil.slice(NumberExtensions.toString(0x1000000 +
                    ((int)Red << 16) +
                    ((int)_green << 8) +
                    (int)Blue, 16), 1);
            }

            return HashHelper._format("rgba({0}, {1}, {2}, {3})", Red, _green, Blue, alpha / 255);
        }
    }
}
