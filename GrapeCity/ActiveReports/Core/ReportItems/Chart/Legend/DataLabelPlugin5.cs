/*
 * Turns a data-label model into an annotation-style label definition. The constructor reads name,
 * type and priority from resources, and defaultPlugin holds one shared instance.
 * _buildDataLabelDefinition checks the model's scope and reads the plugin arguments as an
 * AnnotationOption or wraps their JSON in a new AnnotationLabel. It then checks that option's
 * scope and returns a DataLabelDefinition2, or null when a check fails or there is no plugin.
 * queryInterface returns this instance for two interface names and null for others.
 */
using GrapeCity.ActiveReports.Rendering.Core;
using GrapeCity.ActiveReports.Rendering.Platform;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataLabelPlugin5 : IDataLabelDefinitionBuilder, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;

        private string typeValue;

        private double priorityValue;

        public DataLabelPlugin5()
        {
            name = ResourceStrings.LookupString("", 57964);
            type = ResourceStrings.LookupString("", 62909);
            priority = EmbeddedArrays.GetDouble(29);
        }

        public IDataLabelDefinition _buildDataLabelDefinition(IPlotDefinition plot, DataLabelModel model, IPlugin plugin)
        {
            // A null scope is accepted. Any other scope must equal one of two resource strings, or
            // the plugin declines the model with null.
            if (model.scope != null
                && model.scope != ResourceStrings.LookupString("", 63621)
                && model.scope != ResourceStrings.LookupString("", 62632))
            {
                return null;
            }

            if (plugin == null)
            {
                return null;
            }

            IChartOption arguments = plugin.arguments;
            System.Nullable<bool> strictMode;
            if (arguments is IStrictModeOption)
            {
                strictMode = ((IStrictModeOption)arguments)._strictMode;
            }
            else
            {
                strictMode = default(System.Nullable<bool>);
            }

            AnnotationOption option;
            // Arguments already typed as AnnotationOption are used directly. Any other arguments
            // are wrapped in a new AnnotationLabel built from their JSON and strict-mode flag,
            // with null JSON when the plugin has no arguments.
            if (arguments is AnnotationOption)
            {
                option = (AnnotationOption)arguments;
            }
            else
            {
                System.Nullable<System.Text.Json.JsonElement> json = default(System.Nullable<System.Text.Json.JsonElement>);
                if (arguments != null)
                {
                    json = arguments.option();
                }

                option = new AnnotationLabel(json, strictMode);
            }

            // The same scope rule is applied to the option itself, so a definition is built only
            // when both the model and the option pass.
            if (option.scope != null
                && option.scope != ResourceStrings.LookupString("", 63621)
                && option.scope != ResourceStrings.LookupString("", 62632))
            {
                return null;
            }

            return new DataLabelDefinition2(plot, option);
        }

        public string name
        {
            get
            {
                return nameValue;
            }

            private set
            {
                nameValue = value;
            }
        }

        public string type
        {
            get
            {
                return typeValue;
            }

            private set
            {
                typeValue = value;
            }
        }

        public double priority
        {
            get
            {
                return priorityValue;
            }

            private set
            {
                priorityValue = value;
            }
        }

        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (interfaceName == ResourceStrings.LookupString("", 62476)
                || interfaceName == ResourceStrings.LookupString("", 57762))
            {
                return this;
            }

            return null;
        }

        public static readonly DataLabelPlugin5 defaultPlugin = new DataLabelPlugin5();
    }
}
