/*
 * Implements a linear color legend that maps a point's aggregated numeric value to a color through
 * a color range scale. It also exposes a gradient over the scale's range and the tick values,
 * bounds and format used to draw the legend. Minimum, maximum and ticks are plain settable state,
 * read back through _minimum, _maximum and _ticks. The value field, aggregate, format and color
 * sources come from the owning encoding and its plot definition.
 */
using GrapeCity.ActiveReports.Core.Rendering.Image;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LinearColorLegend : LegendBase<IAggregateNumberFieldLegendEncoding>, IColorLegendDataModel, ILegend, IInterfaceQueryable, IColorIteratorProvider
    {
        IColorRangeScale linearScale;

        System.Nullable<double> minimum;

        System.Nullable<double> maximum;

        System.Collections.Generic.List<double> ticks;
        public IColorRangeScale __linearScale
        {
            get
            {
                return linearScale;
            }
            private set
            {
                linearScale = value;
            }
        }
        public System.Nullable<double> __minimum
        {
            get
            {
                return minimum;
            }
            set
            {
                minimum = value;
            }
        }

        public System.Nullable<double> __maximum
        {
            get
            {
                return maximum;
            }
            set
            {
                maximum = value;
            }
        }

        public System.Collections.Generic.List<double> __ticks
        {
            get
            {
                return ticks;
            }
            set
            {
                ticks = value;
            }
        }

        public LinearColorLegend(IAggregateNumberFieldLegendEncoding encoding) : base(encoding)
        {
            // The scale is created here with null arguments, and its setter is private, so this is
            // its only assignment in the class.
            __linearScale = new ColorScale(null, null);
        }

        protected override ILegendInitializer CreateInitializer()
        {
            return new LegendScaleBuilder(this, owner);
        }

        public System.Collections.Generic.List<double> _ticks()
        {
            return ArrayExtensions.slice(__ticks);
        }

        public IColor _getColorByPoint(IPointView2 point)
        {
            IAggregateNumberFieldLegendEncoding encoding = owner;
            if (encoding == null)
            {
                return null;
            }
            // Looks up the aggregate of the encoding's data field for this point; a point without
            // such a value yields null instead of a color.
            System.Nullable<double> value = (System.Nullable<double>)point._getAggregateValue(encoding._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), encoding._getAggregateFieldLegendEncodingDefinition()._aggregate);
            if (value == null)
            {
                return null;
            }
            return new ChartColor(_linearScale()._scaleValue(value.Value).color);
        }

        public ILinearGradient _linearColor(double degree)
        {
            // The gradient runs at the given angle across the scale's color range.
            return LinearGradient._fromDegree(degree, _linearScale()._getRange());
        }

        public System.Nullable<double> _minimum()
        {
            return __minimum;
        }

        public System.Nullable<double> _maximum()
        {
            return __maximum;
        }

        public IColorIterator _getColorIterator(IChartPlot plot)
        {
            // The plot definition's own iterator is used first; the plot's iterator is used only
            // when that one is null.
            return owner._getPlotDefinition()._getColorIterator() ?? plot._colorIterator;
        }

        public IValueColorProvider _getColorProvider()
        {
            return owner._getPlotDefinition()._valueColorProvider;
        }

        public IColorRangeScale _linearScale()
        {
            return __linearScale;
        }

        public string _format()
        {
            return owner._getFormat();
        }

        public override IInterfaceQueryable queryInterface(string name)
        {
            // Answers "legend" with itself only when the legend is of the linear type. Any other
            // name, or a legend of another type, falls through to the base class.
            if (name == "legend")
            {
                if (LegendHelper._isType(this, LegendType.linear))
                {
                    return this;
                }
            }
            return base.queryInterface(name);
        }
    }
}
