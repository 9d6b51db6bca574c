/*
 * Supplies the major unit for linear value axes, limiting how many ticks an axis gets.
 * buildAxisScalePolicy returns the plugin itself as the policy, but only for linear scales.
 * calculateMajorUnit then derives the step from the value range and the tick limit passed to the
 * constructor.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinearScalePlugin : LinearScaleCalculator, IAxisScalePolicyProvider, IInterfaceQueryable, IPluginInfo
    {
        private readonly double _maxTickCount;
        private string _name;
        private string _type;
        private double _priority;
        public LinearScalePlugin(double maxTickCount)
        {
            name = "D0004";
            type = "D0005";
            priority = 0;
            _maxTickCount = maxTickCount;
        }
        /// <summary>
        /// The range is counted as whole values including both ends, so minimum 1 and maximum 10
        /// give a count of 10. The unit stays 1 when the limit is zero or less, or when the count
        /// fits within it. With a limit of 4, a count of 10 exceeds it, and floor(10 / 4) = 2 is
        /// combined with 1 through MathHelper.huv.
        /// </summary>
        public override double calculateMajorUnit(double minimum, double maximum)
        {
            double majorUnit = 1;
            double count = maximum - minimum + 1;
            if (_maxTickCount > 0 && count > _maxTickCount)
            {
                majorUnit = MathHelper.huv(1, MathHelper.floor(new System.Nullable<double>(count / _maxTickCount)));
            }
            return majorUnit;
        }
        public string name
        {
            get
            {
                return _name;
            }
            private set
            {
                _name = value;
            }
        }
        public string type
        {
            get
            {
                return _type;
            }
            private set
            {
                _type = value;
            }
        }
        public double priority
        {
            get
            {
                return _priority;
            }
            private set
            {
                _priority = value;
            }
        }
        public IAxisScalePolicy buildAxisScalePolicy(IAxisModel axisModel, GrapeCity.DataVisualization.Options.ValueScaleType scaleType)
        {
            // Any scale type other than Linear returns null instead of this calculator.
            if (scaleType == GrapeCity.DataVisualization.Options.ValueScaleType.Linear)
            {
                return this;
            }
            return null;
        }
        /// <summary>
        /// The plugin answers for its own two names and passes every other name to the base
        /// calculator.
        /// </summary>
        public override IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == "D0006" || interfaceName == "D0007")
            {
                return this;
            }
            return base.queryInterface(interfaceName);
        }
        /// <summary>
        /// The shared instance takes its tick limit from the embedded value table.
        /// </summary>
        public static readonly LinearScalePlugin defaultPlugin = new LinearScalePlugin(EmbeddedArrays.GetDouble(116));
    }
}
