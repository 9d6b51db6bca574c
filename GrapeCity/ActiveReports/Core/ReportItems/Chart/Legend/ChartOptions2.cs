/*
 * Holds the top-level options of a chart: its plots, a config object, its data sets, a list of
 * transforms and an optional render method. Each option sits in a private field behind a public
 * property. The constructor sets every field to null and only then applies an optional JSON
 * element through JsonHelper.ApplyStrictOptions, so values from JSON are written last. The
 * transform setter is the only one that passes its input through a validator; the other setters
 * store what they are given. The ConverterAttribute and ValidatorAttribute lists are metadata for
 * code that reads them by reflection and do nothing inside this class.
 */
using System.Collections.Generic;
using System.Text.Json;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Built without JSON, every property of an instance reads null, including the three lists, so
    /// code reading plots, Data or transform has to handle null as well as empty lists.
    /// </summary>
    internal class ChartOptions2 : global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.OptionBase, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartData2, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartOption
    {
        /// <summary>
        /// Backing store for plots; the setter keeps the caller's list instance itself, so later
        /// changes to that list are visible here.
        /// </summary>
        private global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PlotConfig3> plotList;

        /// <summary>
        /// Gets or sets the list of plot options.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NamedItemListConverter), new object[] { true, "_PlotOption" })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ElementListConverter), new object[] { true, "_PlotOption" })]
        public global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.PlotConfig3> plots
        {
            get
            {
                return this.plotList;
            }

            set
            {
                var __value = value;
                // List has no == overload, so this compares references: assigning a different list
                // with equal contents still replaces the field, while assigning the same instance
                // again leaves it as is.
                if (this.plotList != __value)
                {
                    this.plotList = __value;
                }
            }
        }

        /// <summary>
        /// Typed by the IChartConfig interface, so any implementation can be stored; because
        /// operators bind to the static type, != in the setter compares references even if an
        /// implementation defines ==.
        /// </summary>
        private global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartConfig chartConfig;

        /// <summary>
        /// config holds a single object, so it uses the single-element ElementConverter with
        /// "_ConfigOption", and both of its converters take false as first argument where the list
        /// properties pass true.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { false })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ElementConverter), new object[] { false, "_ConfigOption" })]
        public global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IChartConfig config
        {
            get
            {
                return this.chartConfig;
            }

            set
            {
                var __value = value;
                if (this.chartConfig != __value)
                {
                    this.chartConfig = __value;
                }
            }
        }

        /// <summary>
        /// Backing store for Data, typed by the IDataSet interface so different data-set
        /// implementations can share one list.
        /// </summary>
        private global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IDataSet> dataList;

        /// <summary>
        /// Gets or sets the list of data sets.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.NamedItemListConverter), new object[] { true, "_DataOption" })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ElementListConverter), new object[] { true, "_DataOption" })]
        public global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.IDataSet> Data
        {
            get
            {
                return this.dataList;
            }

            set
            {
                var __value = value;
                // Reference comparison as with plots: only a different list instance replaces the
                // field.
                if (this.dataList != __value)
                {
                    this.dataList = __value;
                }
            }
        }

        /// <summary>
        /// Written through the validator in the setter; the constructor's null reset is the one
        /// write that skips it.
        /// </summary>
        private global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ITransform> transformList;

        /// <summary>
        /// The ChartItemListValidator attribute carries the same argument, true, that the setter
        /// uses when it builds its own validator; keep the two in step when changing either.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.AxisListConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.TransformListConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ValidatorAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartItemListValidator), new object[] { true })]
        public global::System.Collections.Generic.List<global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ITransform> transform
        {
            get
            {
                return this.transformList;
            }

            set
            {
                // The setter stores what validate returns rather than value itself, so a
                // substituted list or a null returned by the validator becomes the field; validate
                // also receives a resource string looked up by key and this owning object.
                var __value = new global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ChartItemListValidator(
                    true).validate(value, global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ResourceStrings.LookupString("", 57630), this);
                // The comparison runs on the validated result, so assigning the same list twice
                // leaves the field untouched only when validate hands back that same instance.
                if (this.transformList != __value)
                {
                    this.transformList = __value;
                }
            }
        }

        /// <summary>
        /// Nullable, so an unset render method (null) stays distinct from every RenderMethod
        /// member.
        /// </summary>
        private global::GrapeCity.DataVisualization.Options.RenderMethod? renderMethodValue;

        /// <summary>
        /// Gets or sets the rendering method of the chart.
        /// </summary>
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ObjectConverter), new object[] { true })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter2), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.RenderMethod) })]
        [global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.ConverterAttribute(typeof(global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.EnumConverter), new object[] { true, typeof(global::GrapeCity.DataVisualization.Options.RenderMethod) })]
        public global::GrapeCity.DataVisualization.Options.RenderMethod? renderMethod
        {
            get
            {
                return this.renderMethodValue;
            }

            set
            {
                var __value = value;
                // Lifted comparison on RenderMethod?: null against null counts as equal, and null
                // against any member counts as different.
                if (this.renderMethodValue != __value)
                {
                    this.renderMethodValue = __value;
                }
            }
        }

        /// <summary>
        /// Initializes new instance of type ChartOptions2
        /// </summary>
        public ChartOptions2(global::System.Text.Json.JsonElement? _json = null, bool? _isValueType = null)
            : base(default(global::System.Text.Json.JsonElement?), _isValueType)
        {
            // These writes go straight to the fields, so the transform validator does not run on
            // the initial null.
            this.plotList = null;
            this.chartConfig = null;
            this.dataList = null;
            this.transformList = null;
            this.renderMethodValue = null;
            // The base constructor receives default(JsonElement?) instead of _json, so this is the
            // one place _json is used, and it runs after the resets above so they cannot overwrite
            // what JSON sets.
            if (_json.HasValue)
            {
                global::GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend.JsonHelper.ApplyStrictOptions<ChartOptions2>(this, _json, _isValueType);
            }
        }
    }
}
