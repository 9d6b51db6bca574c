namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System;
	using System.Linq;
	using System.Collections.Generic;
	using GrapeCity.DataVisualization.Chart;
	using GrapeCity.DataVisualization.Chart.Components.Variants;
	using GrapeCity.DataVisualization.Chart.CSharp;
	using GrapeCity.DataVisualization.Chart.Geometries;
	using GrapeCity.DataVisualization.Chart.Styles;
	using GrapeCity.DataVisualization.Infrastructure;

	/// <summary>
	/// Represents a legend data model.
	/// </summary>
	internal class LinearScaleLegendModel : LegendBase3, IColorLegendDataModel, ILegend, IInterfaceQueryable 
	{

        IColorRangeScale linearScale;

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

        System.Nullable<double> minimum;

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

        System.Nullable<double> maximum;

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

        System.Collections.Generic.List<double> ticks;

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
		
		///<summary>
		/// Initializes a new instance of the <see cref="LinearScaleLegendModel"/> class.
		///</summary>
		///<param name="overlayLegendDataModel">The overlay legend data model.</param>
		///<param name="plotDefinition">The plot definition.</param>
		public LinearScaleLegendModel(ILegend overlayLegendDataModel, ILegend plotDefinition)
            : base(overlayLegendDataModel, plotDefinition)
        {
            __linearScale = new ColorScale(default(System.Nullable<double>), default(System.Nullable<double>));
		}

		///<summary>
		/// Gets the linear color from the degree.
		///</summary>
		///<param name="degree">The degree.</param>
		///<returns>A <see cref="ILinearGradient"/>.</returns>
		public ILinearGradient _linearColor(double degree)
		{
			return LinearGradient._fromDegree(degree, _linearScale()._getRange());
		}

		///<summary>
		/// Gets the linear scale.
		///</summary>
		///<returns>A <see cref="IColorRangeScale"/> object.</returns>
		public IColorRangeScale _linearScale()
		{
			return __linearScale;
		}

		///<summary>
		/// Gets the ticks.
		///</summary>
		///<returns>A list of double. The ticks.</returns>
		public System.Collections.Generic.List<double> _ticks()
		{
			return ArrayExtensions.slice(__ticks);
		}

		///<summary>
		/// Gets the format of the first definition.
		///</summary>
		///<returns>The format string.</returns>
		public string _format()
		{
			return ArrayExtensions.Get(this._definitions, 0)._getFormat();
		}

		///<summary>
		/// Gets the color provider.
		///</summary>
		///<returns>A <see cref="IValueColorProvider"/> object.</returns>
		public IValueColorProvider _getColorProvider()
		{
			return ArrayExtensions.Get(this._definitions, 0)._getPlotDefinition()._valueColorProvider;
		}

		public IColor _getColorByPoint(IPointView2 point)
		{
			if ((ArrayExtensions.Get(this._definitions, 0) is IAggregateNumberFieldLegendEncoding) == false)
            {
                return null;
            }

            IAggregateNumberFieldLegendEncoding definition = ArrayExtensions.Get(this._definitions, 0) as IAggregateNumberFieldLegendEncoding;
            double? value = point._getAggregateValue(definition._getAggregateFieldLegendEncodingDefinition()._getFieldDefinition()._getDataField(), definition._getAggregateFieldLegendEncodingDefinition()._aggregate);

            if (!value.HasValue)
            {
                return null;
            }
            else
            {
                return new ChartColor(this._linearScale()._scaleValue(value.Value).color);
            }
		}
	}
}
