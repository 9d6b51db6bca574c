/*
 * Implements a bin transform plugin that adds a derived bin-step field to the schema of each data
 * source the transform targets. transform filters the sources by the option's names list, and
 * CreateBinField then picks the field class by the kind of source field: collection fields get
 * LineBinSteps and date fields get ColumnBinSteps. The new field is added only when the schema has
 * no field under its name, and an output name that already exists throws. queryInterface exposes
 * this same instance for both the transform and aggregate interfaces, and _defaultPlugin holds a
 * shared instance.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    internal class DataBindingPlugin : IViewTransformer, IInterfaceQueryable, IPluginInfo
    {
        private string nameValue;
        private string typeValue;
        private double priorityValue;
        /// <summary>
        /// Name, type and priority are set only here, and their setters are private, so they cannot
        /// change after construction.
        /// </summary>
        public DataBindingPlugin() : base()
        {
            this.name = "bin.default";
            this.type = "vega.bin";
            this.priority = EmbeddedArrays.GetDouble(0);
        }

        /// <summary>
        /// Options that are not IBinTransform are ignored without error. The dateParser and
        /// registry arguments are not read here.
        /// </summary>
        public void transform(IDataSourceCollection dataSources, ITransform transformOption, IDateParser dateParser, PluginRegistry registry = null)
        {
            BinTransform binTransform;
            List<string> names;
            if (transformOption is IBinTransform)
            {
                binTransform = transformOption as BinTransform;
                names = transformOption.names;
                foreach (IDataSource2 dataSource in dataSources._getDataSources())
                {
                    // A null names list means every data source is processed. Otherwise only
                    // sources whose schema name is in the list are processed, and unnamed sources
                    // are skipped.
                    if (names != null)
                    {
                        if (dataSource._schema._name == null || ArrayExtensions.indexOf(names, dataSource._schema._name) < 0)
                        {
                            continue;
                        }
                    }

                    IOriginalFieldSteps field = this.CreateBinField(binTransform, dataSource._schema);
                    // A null result means the option lacks what a bin field needs or the source
                    // field is of an unsupported kind, so this data source is left unchanged.
                    if (field != null)
                    {
                        if (dataSource._schema._getDataField(field._name) == null)
                        {
                            dataSource._schema._setDataField(field._name, field);
                        }
                    }
                }
            }
        }

        public string name
        {
            get
            {
                return this.nameValue;
            }

            private set
            {
                this.nameValue = value;
            }
        }

        public string type
        {
            get
            {
                return this.typeValue;
            }

            private set
            {
                this.typeValue = value;
            }
        }

        public double priority
        {
            get
            {
                return this.priorityValue;
            }

            private set
            {
                this.priorityValue = value;
            }
        }

        /// <summary>
        /// Only the exact strings "transform" and "aggregate" return this plugin. Any other name,
        /// including a different casing, returns null.
        /// </summary>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            if (!(interfaceName == "transform"))
            {
                if (!(interfaceName == "aggregate"))
                {
                    return null;
                }
            }

            return this;
        }

        /// <summary>
        /// A null option throws. A null or empty field name, null bin settings, an empty output
        /// name, a source field the schema does not know, or a source field that is neither a
        /// CollectionDataField nor a DateDataField all return null.
        /// </summary>
        private IOriginalFieldSteps CreateBinField(IBinTransform option, IDataSchema schema)
        {
            IDataField field = default;
            if (option == null)
            {
                throw new ErrorMessageException(
                    (GrapeCity.DataVisualization.Chart.ErrorCode)34,
                    System.Array.Empty<object>());
            }

            if (option.@field == null)
            {
                return null;
            }

            if (option.bin == null)
            {
                return null;
            }

            if (option.outputAs != null)
            {
                if (option.outputAs.Length > 0)
                {
                    if (option.@field != null)
                    {
                        if (option.@field.Length > 0)
                        {
                            field = schema._getDataField(option.@field);
                            if (field != null)
                            {
                                if (field is CollectionDataField)
                                {
                                    // Refusing an output name that is already in the schema keeps
                                    // the derived field from shadowing an existing field,
                                    // including the source field itself when outputAs equals
                                    // field.
                                    if (schema._getDataField(option.outputAs) == null)
                                    {
                                        return new LineBinSteps(option, field as CollectionDataField);
                                    }

                                    throw new ChartException2(
                                        (GrapeCity.DataVisualization.Chart.ErrorCode)77,
                                        new object[] { option.outputAs, "the field is already created in DataSchema." });
                                }
                                else if (field is DateDataField)
                                {
                                    if (schema._getDataField(option.outputAs) == null)
                                    {
                                        return new ColumnBinSteps(option, field as DateDataField);
                                    }

                                    throw new ChartException2(
                                        (GrapeCity.DataVisualization.Chart.ErrorCode)77,
                                        new object[] { option.outputAs, "the field is already created in DataSchema." });
                                }
                            }
                        }
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Shared instance built with the constructor's fixed name, type and priority.
        /// </summary>
        public static readonly DataBindingPlugin _defaultPlugin = new DataBindingPlugin();
    }
}
