namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    /// <summary>Encapsulates a <see cref="DataSchemaBuilder"/> that derives data fields from object properties.</summary>
    internal class PropertyMapBuilder : DataSchemaBuilder
    {
        /// <summary>Overrides <see cref="DataSchemaBuilder.BuildFieldMap">DataSchemaBuilder.BuildFieldMap</see>.</summary>
        /// <param name="dataFieldName">The name of a <see cref="IItemsDataSource"/>.</param>
        /// <param name="data">The <see cref="List{T}"/> of <see cref="object"/> to scan.</param>
        /// <param name="dateAnalyzer">The <see cref="IDateStringParser"/> to analyze date pattern.</param>
        /// <returns>
        /// The data fields by property name.
        /// </returns>
        protected override Dictionary<string, IDataField> BuildFieldMap(string dataFieldName, List<object> data, IDateStringParser dateAnalyzer)
        {
            IDataField dataField;

            var fieldMap = new Dictionary<string, IDataField>();

            foreach (var entry in data)
            {
                if (entry != null)
                {
                    foreach (var propertyName in HashHelper._getPropertyNames(entry, true))
                    {
                        dataField = DictionaryExtensions.get(fieldMap, propertyName);
                        if (dataField == null)
                        {
                            var propertyValue = HashHelper._getPropertyValue(entry, propertyName);
                            DictionaryExtensions.set(fieldMap, propertyName, dataField = CreateDataField(dataFieldName, propertyValue, data, propertyName, dateAnalyzer));
                        }
                    }
                }
            }

            return fieldMap;
        }

        private IDataField CreateDataField(string dataFieldName, object value, List<object> data, string propertyName, IDateStringParser dateAnalyzer)
        {
            // create a column.
            IDataField dataField;

            {
                var context = new PropertyMatchContext();
                context.PropertyName = propertyName;
                context.ExpectedValue = value;

                if (context.ExpectedValue == null)
                {
                    // we ignore all null properties in defining plots/time-series
                    // unless the property is null in every entry.
                    if (!ArrayExtensions.every(data, context.HasNullProperty))
                    {
                        return null;
                    }

                    return new ScalarDataField(context.PropertyName, dataFieldName);
                }

                // if the column values differ in type
                // do NOT DECIDE the column's type as string/number/date
                // we need to detect 'any' later
                if (ArrayExtensions.AnyMatches(data, context.HasDifferentType))
                {
                    return new ScalarDataField(context.PropertyName, null);
                }

                if (NumberUtil.TypeOf(context.ExpectedValue) == "number")
                {
                    return new CollectionDataField(context.PropertyName, dataFieldName);
                }

                if (HashHelper._anyObjectIsString(context.ExpectedValue))
                {
                    // the specified CH field is declared as string type, but we can not parse it.
                    if (dateAnalyzer == null)
                    {
                        return new TextDataField(context.PropertyName, dataFieldName);
                    }
                    else
                    {
                        if (dateAnalyzer._parseDate(HashHelper._anyObjectToString(context.ExpectedValue)) == null)
                        {
                            return new TextDataField(context.PropertyName, dataFieldName);
                        }
                    }

                    return new DateDataField(context.PropertyName, dataFieldName, dateAnalyzer);
                }

                if (HashHelper._anyObjectIsDate(context.ExpectedValue))
                {
                    return new DateDataField(context.PropertyName, dataFieldName, dateAnalyzer);
                }

                if (NumberUtil.TypeOf(context.ExpectedValue) == "boolean")
                {
                    return new PlainDataField(context.PropertyName, dataFieldName);
                }

                dataField = null;
            }

            return dataField;
        }

        private sealed class PropertyMatchContext
        {
            public string PropertyName;

            public object ExpectedValue;

            internal bool HasNullProperty(object value)
            {
                return HashHelper._getPropertyValue(value, PropertyName) == null;
            }

            internal bool HasDifferentType(object value)
            {
                var v = HashHelper._getPropertyValue(value, PropertyName);
                if (v == null)
                {
                    return false;
                }

                return NumberUtil.TypeOf(v) != NumberUtil.TypeOf(ExpectedValue);
            }
        }
    }
}
