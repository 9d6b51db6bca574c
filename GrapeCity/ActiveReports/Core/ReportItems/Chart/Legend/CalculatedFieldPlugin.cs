/*
 * Adds a computed property to every item of the chart's item data sources, acting as a transform
 * plugin. transform parses the transformation's calculate expression once per matching data
 * source. It then evaluates the expression against each item through an ItemIdentifierResolver and
 * stores the result on the item under outputAs. Finally it registers a schema field for that
 * property, whose kind CreateOutputDataField picks from the first item's stored value.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using GrapeCity.DataVisualization.Chart;

    /// <summary>Defines the <see cref="CalculatedFieldPlugin"/> as a transformation plugin.</summary>
    internal class CalculatedFieldPlugin : IViewTransformer, IInterfaceQueryable, IPluginInfo
    {
        /// <summary>Gets the <see cref="CalculatedFieldPlugin"/>.</summary>
        public static readonly CalculatedFieldPlugin _defaultPlugin = new CalculatedFieldPlugin();

        /// <summary>Creates a <see cref="CalculatedFieldPlugin"/>.</summary>
        public CalculatedFieldPlugin()
        {
            // Fixed identity values reported through IPluginInfo; every instance, including the
            // shared default, carries the same name, type and priority.
            name = "dataAggregation";
            type = "transform";
            priority = 2;
        }

        /// <summary>The name of this <see cref="CalculatedFieldPlugin"/>.</summary>
        public string name { get; private set; }

        /// <summary>The type of this <see cref="CalculatedFieldPlugin"/>.</summary>
        public string type { get; private set; }

        /// <summary>Gets the priority of this <see cref="CalculatedFieldPlugin"/>.</summary>
        public double priority { get; private set; }

        /// <summary>Implements <see cref="IViewTransformer.transform">IViewTransformer.transform</see>.</summary>
        /// <param name="context">The context of expression evaluation.</param>
        /// <param name="transformation">The transformation definition to execute.</param>
        /// <param name="host">The host that needs data from the data engine.</param>
        /// <param name="scope"><see cref="PluginRegistry"/></param>
        public void transform(IDataSourceCollection context, ITransform transformation, IDateParser host, PluginRegistry scope = null)
        {
            // Any transformation that is not an ICalculateTransform is ignored silently rather
            // than rejected.
            if (!(transformation is ICalculateTransform aggregation))
            {
                return;
            }

            var namedDataAggregation = transformation.names;
            var dataSources = context._getDataSources();
            foreach (var dataSource in dataSources)
            {
                if (!(dataSource is IItemsDataSource itemsDataSource))
                {
                    continue;
                }

                // With no names list, every item data source is processed. With a list, only
                // sources whose schema name appears in it are processed, and a source with a null
                // schema name is skipped.
                if ((namedDataAggregation != null) && ((dataSource._schema._name == null) || (ArrayExtensions.indexOf(namedDataAggregation, dataSource._schema._name) < 0)))
                {
                    continue;
                }

                // evaluate expression
                var expressionStr = aggregation.calculate;
                // The expression is parsed once per data source and reused for every item in it.
                var parser = CalculationSyntaxEngine._getDefaultSyntaxEngine();
                var expression = parser.parse(expressionStr);
                IDataField dataField = null;

                // save result
                foreach (var aggregated in itemsDataSource._items)
                {
                    // The resolver exposes the item as "current" and its properties through
                    // identifiers that start with "@".
                    var identifiers = new ItemIdentifierResolver(aggregated);
                    var result = parser.evaluate(expression, identifiers, null, scope);

                    // set output as dataField as the property
                    HashHelper._setPropertyValue(aggregated, aggregation.outputAs, ValueConverter2.ToObject(result));

                    // Only the first item decides the field type. If the source has no items,
                    // dataField stays null and null is what gets registered below.
                    if (dataField == null)
                    {
                        // first result's type is adopted as whole stream type
                        dataField = CreateOutputDataField(aggregated, aggregation.outputAs, dataSource);
                    }
                }

                // This check runs only after all items already hold the output value, so a
                // duplicate name throws with the items already changed.
                if (dataSource._schema._getDataField(aggregation.outputAs) == null)
                {
                    dataSource._schema._setDataField(aggregation.outputAs, dataField);
                }
                else
                {
                    throw new ChartException2(ErrorCode.ExecAggregateTargetPropertyIsDuplicated, aggregation.outputAs, "");
                }
            }
        }

        /// <summary>Implements <see cref="IInterfaceQueryable.queryInterface">IInterfaceQueryable.queryInterface</see>.</summary>
        /// <param name="interfaceName">An interface name.</param>
        /// <returns>
        ///   <see langword="this" /> if <paramref name="interfaceName"/> is one of the implemented interface names.<br />
        ///   <c>null</c>                  otherwise.
        /// </returns>
        public IInterfaceQueryable queryInterface(string interfaceName)
        {
            // Answers with this object for either of two interface names looked up from resources;
            // any other name yields null.
            if ((interfaceName == ResourceStrings.LookupString(string.Empty, 60353)) || (interfaceName == ResourceStrings.LookupString(string.Empty, 62517)))
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// Picks the field kind from the value already stored under outputAs on the given item, so
        /// it must run after that value is set.
        /// </summary>
        private IDataField CreateOutputDataField(object obj, string outputAs, IDataSource2 dataSource)
        {
            // create a column.
            IDateStringParser dateAnalyzer = null;
            var dataFieldName = dataSource._schema._name;
            var outputAsValue = HashHelper._getPropertyValue(obj, outputAs);
            IDataField dataField = new ScalarDataField(outputAs, dataFieldName);

            if (dataField is CalculatedDataField)
            {
                // For example, a result of 3.5 yields a CollectionDataField, while a string yields
                // a text field unless a date parser accepts it.
                if (NumberUtil.TypeOf(outputAsValue) == "number")
                {
                    dataField = new CollectionDataField(outputAs, dataFieldName);
                }
                else if (HashHelper._anyObjectIsString(outputAsValue))
                {
                    if ((dateAnalyzer == null) || (dateAnalyzer._parseDate(HashHelper._anyObjectToString(outputAsValue)) == null))
                    {
                        dataField = new TextDataField(outputAs, dataFieldName);
                    }
                    else
                    {
                        dataField = new DateDataField(outputAs, dataFieldName, dateAnalyzer);
                    }
                }
                else if ((outputAsValue is ScriptDate outputAsDate) && !NumberUtil.isNaN(outputAsDate.valueOf()))
                {
                    dataField = new DateDataField(outputAs, dataFieldName, dateAnalyzer);
                }
                else if (NumberUtil.TypeOf(outputAsValue) == "Date")
                {
                    dataField = new PlainDataField(outputAs, dataFieldName);
                }
            }

            return dataField;
        }
    }
}
