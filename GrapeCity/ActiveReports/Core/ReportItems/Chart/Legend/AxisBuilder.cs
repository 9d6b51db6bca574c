/*
 * Turns an encoding definition into a dimension: build takes the encoding's label, collects its
 * data field definitions and resolves a value scale type, then wraps all three with the plot
 * definition in a SeriesDefinition2 inside a DimensionMember. The scale type comes from the axis
 * when the axis names one, otherwise from _getDefaultScaleType, and two later rules in build can
 * still override it. _getDataFieldDefinitions and _getDefaultScaleType test the same encoding
 * interfaces in different orders, so an encoding that implements several of them can take its
 * fields and its scale type from different interfaces.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents the builder for axis dimensions.
    /// </summary>
	internal class AxisBuilder
    {
        /// <summary>
        /// Builds an <see cref="IDimension"/> instance.
        /// </summary>
        /// <param name="scaleModel">The encoding definition.</param>
        /// <param name="scale">The axis.</param>
        /// <param name="root">The plot definition.</param>
        /// <returns></returns>
        public IDimension build(EncodingDefinition scaleModel, IAxis2 scale, IPlotDefinition root)
        {
            // With no encoding the result is a placeholder dimension: no encoding, an empty field
            // list, a categorical scale and a null label.
            if (scaleModel == null)
            {
                return new DimensionMember(
                            new SeriesDefinition2(null, new List<IDataFieldDefinition>(), ValueScaleType.Categorical, root),
                            null);
            }

            string label = null;

            if (scaleModel is IIdentifiedEncoding)
            {
                label = ((IIdentifiedEncoding)scaleModel)._getLabel();
            }

            // Field lookup runs before any scale logic, so an encoding that matches none of the
            // recognized shapes makes build throw here.
            var dataFieldDefinitions = _getDataFieldDefinitions(scaleModel);

            ValueScaleType valueScaleType;

            // An explicit axis scale type wins only when the axis, its scale and the nullable type
            // are all present; otherwise the type is inferred from the encoding.
            if (scale == null || scale.scale == null || scale.scale.type == null)
            {
                valueScaleType = _getDefaultScaleType(scaleModel);
            }
            else
            {
                valueScaleType = scale.scale.type.Value;
            }

            // A date encoding without a date mode uses a numerical scale
            if (scaleModel is PlotContext)
            {
                // This runs after the axis lookup, so a PlotContext without a date mode becomes
                // Numerical even when the axis asked for another type; with a date mode set, the
                // earlier choice stands.
                var dateModeOption = ((PlotContext)scaleModel)._dateMode;
                if (dateModeOption == null)
                {
                    valueScaleType = ValueScaleType.Numerical;
                }
            }

            // A categorical scale over a date X field becomes temporal
            if (valueScaleType == ValueScaleType.Categorical)
            {
                // Reached only with a Categorical type, so a PlotContext forced to Numerical above
                // never gets here; for example an axis set to Categorical over an X field holding
                // dates ends up Temporal.
                var xFieldModel = scaleModel as IXDataFieldEncoding;
                if (xFieldModel != null && xFieldModel._getXDataFieldDefinition() != null &&
                    xFieldModel._getXDataFieldDefinition()._getDataField() is IDateDataField)
                {
                    valueScaleType = ValueScaleType.Temporal;
                }
            }
            return new DimensionMember(
                new SeriesDefinition2(
                    scaleModel,
                    dataFieldDefinitions,
                    valueScaleType,
                    root),
            label);
        }

        /// <summary>
        /// Gets the default scale type.
        /// </summary>
        /// <param name="dataFieldModel">The <see cref="EncodingDefinition" /> instance.</param>
        /// <returns></returns>
        public static ValueScaleType _getDefaultScaleType(EncodingDefinition dataFieldModel)
        {
            // The first matching check returns, in this order: PlotContext, data field, value
            // field, range field, X field, and Numerical as the fallback.
            if (dataFieldModel is PlotContext)
            {
                var dateTimeModel = dataFieldModel as PlotContext;

                // A PlotContext is Temporal only with a date mode and no sort definition, so a
                // sorted date encoding is Numerical.
                if (dateTimeModel._dateMode != null && dateTimeModel._sortDefinition == null)
                {
                    return ValueScaleType.Temporal;
                }
                else
                {
                    return ValueScaleType.Numerical;
                }
            }

            var fieldModel = dataFieldModel as IDataFieldEncoding;

            if (fieldModel != null)
            {
                // Any field type other than Double or ExceptNull counts as categorical; a missing
                // field definition moves on to the next check instead of deciding.
                if (fieldModel._getDataFieldDefinition() != null &&
                    fieldModel._getDataFieldDefinition()._getDataField()._type() != TypeCode.Double &&
                    fieldModel._getDataFieldDefinition()._getDataField()._type() != TypeCode.ExceptNull)
                {
                    return ValueScaleType.Categorical;
                }
            }

            var aggregatorModel = dataFieldModel as IValueFieldEncoding;

            if (aggregatorModel != null && aggregatorModel._fieldDefinition != null)
            {
                if (aggregatorModel._fieldDefinition._getDataField()._type() != TypeCode.Double &&
                    aggregatorModel._fieldDefinition._getDataField()._type() != TypeCode.ExceptNull)
                {
                    return ValueScaleType.Categorical;
                }

                // Reached only for Double or ExceptNull fields: an aggregate makes the scale
                // Numerical, while an unaggregated value field falls through to the later checks.
                if (aggregatorModel._aggregate != null)
                {
                    return ValueScaleType.Numerical;
                }
            }

            // A range encoding that reaches this point is categorical regardless of its field
            // types.
            if (dataFieldModel is IRangeFieldEncoding)
            {
                return ValueScaleType.Categorical;
            }

            var xFieldModel = dataFieldModel as IXDataFieldEncoding;

            if (xFieldModel != null && xFieldModel._getXDataFieldDefinition() != null)
            {
                // The date check comes first, so a date X field is Temporal without its type code
                // being consulted.
                if (xFieldModel._getXDataFieldDefinition()._getDataField() is IDateDataField)
                {
                    return ValueScaleType.Temporal;
                }

                if (xFieldModel._getXDataFieldDefinition()._getDataField()._type() != TypeCode.Double &&
                    xFieldModel._getXDataFieldDefinition()._getDataField()._type() != TypeCode.ExceptNull)
                {
                    return ValueScaleType.Categorical;
                }
            }

            return ValueScaleType.Numerical;
        }

        /// <summary>
        /// Tests the shapes in order and moves on when a shape's definition is null; a PlotContext
        /// returns its own list field, every other shape gets a new list, and a range encoding
        /// yields lower then upper but is chosen on the lower definition alone.
        /// </summary>
        private List<IDataFieldDefinition> _getDataFieldDefinitions(EncodingDefinition dataFieldModel)
        {
            if (dataFieldModel is PlotContext)
            {
                return (dataFieldModel as PlotContext)._dataFieldDefinitions;
            }

            if (dataFieldModel is IDataFieldEncoding)
            {
                var dataFieldModel1 = dataFieldModel as IDataFieldEncoding;

                if (dataFieldModel1._getDataFieldDefinition() != null)
                {
                    return new List<IDataFieldDefinition>
                        {
                            dataFieldModel1._getDataFieldDefinition()
                        };
                }
            }

            if (dataFieldModel is IXDataFieldEncoding)
            {
                var xYFieldModel = dataFieldModel as IXDataFieldEncoding;

                if (xYFieldModel._getXDataFieldDefinition() != null)
                {
                    return new List<IDataFieldDefinition>
                        {
                            xYFieldModel._getXDataFieldDefinition()
                        };
                }
            }

            if (dataFieldModel is IValueFieldEncoding)
            {
                var aggregatorModel = dataFieldModel as IValueFieldEncoding;

                if (aggregatorModel._fieldDefinition != null)
                {
                    return new List<IDataFieldDefinition>
                        {
                            aggregatorModel._fieldDefinition
                        };
                }
            }

            if (dataFieldModel is IRangeFieldEncoding)
            {
                var rangeModel = dataFieldModel as IRangeFieldEncoding;

                if (rangeModel._lowerFieldDefinition != null)
                {
                    return new List<IDataFieldDefinition>
                        {
                            rangeModel._lowerFieldDefinition,
                            rangeModel._upperFieldDefinition
                        };
                }
            }

            // Reached when no shape matched or every matching shape had a null definition.
            throw new ChartErrorException(ErrorCode.DebugException);
        }
    }
}
