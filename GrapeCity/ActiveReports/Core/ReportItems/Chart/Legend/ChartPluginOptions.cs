/*
 * Describes one configurable chart plugin by a name, a type string and an optional arguments
 * option object, all null until a setter or JSON supplies them. As in the other option classes
 * here, the constructor resets the fields first and then applies JSON itself, so JSON values are
 * not overwritten by the resets.
 */
using System;
using System.Text.Json;
using System.Drawing.Design;
using System.ComponentModel;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Other Plugins.
    /// </summary>
    internal class ChartPluginOptions : OptionBase, IPlugin, IChartOption
    {
        private string typeValue;

        private string nameValue;

        /// <summary>
        /// Arguments are typed only as IChartOption, so any option object can be held here; it is
        /// stored by reference.
        /// </summary>
        private IChartOption argumentsValue;

        /// <summary>
        /// Chart configurable plugin name.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string name
        {
            get
            {
                return nameValue;
            }

            set
            {
                // For strings, != compares contents, so assigning an equal string leaves the field
                // unchanged; assigning null clears it.
                if (nameValue != value)
                {
                    nameValue = value;
                }
            }
        }

        /// <summary>
        /// Chart configurable plugin type.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { true })]
        [ConverterAttribute(typeof(StringConverter), new object[] { true })]
        public string type
        {
            get
            {
                return typeValue;
            }

            set
            {
                if (typeValue != value)
                {
                    typeValue = value;
                }
            }
        }

        /// <summary>
        /// Chart configurable plugin arguments.
        /// </summary>
        [ConverterAttribute(typeof(ObjectConverter), new object[] { false })]
        [ConverterAttribute(typeof(ElementConverter), new object[] { false, "_Option" })]
        public IChartOption arguments
        {
            get
            {
                return argumentsValue;
            }

            set
            {
                // Reference comparison: only a different instance, or null, replaces the stored
                // arguments.
                if (argumentsValue != value)
                {
                    argumentsValue = value;
                }
            }
        }

        /// <summary>
        /// The base constructor receives no JSON; it is applied below, once the three fields have
        /// been reset.
        /// </summary>
        public ChartPluginOptions(System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>), System.Nullable<bool> strictMode = default(System.Nullable<bool>)) : base(default(System.Nullable<System.Text.Json.JsonElement>), strictMode)
        {
            nameValue = null;
            typeValue = null;
            argumentsValue = null;
            // Without JSON, name, type and arguments all stay null.
            if (json.HasValue)
            {
                JsonHelper.ApplyStrictOptions<ChartPluginOptions>(this, json, strictMode);
            }
        }
    }
}
