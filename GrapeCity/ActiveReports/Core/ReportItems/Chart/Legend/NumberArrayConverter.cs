/*
 * Converts a JSON array of numbers into an IConcat that carries them as a custom integer list.
 * _canConvert first defers to the base check and then walks each element: nulls are let through, a
 * non-number rejects the whole array, and unless strict mode is explicitly off, each number must
 * be an integer. _fromJson reads the array without checking it again, drops the nulls and builds a
 * ConcatOptions whose ConcatKind comes from the embedded table and whose customArray holds the
 * integers. BuildJsonSchema describes the input as an array of integers.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;
    using System.Text.Json;

    internal class NumberArrayConverter : CollectionConverterBase<IConcat>
    {
        public NumberArrayConverter(bool flag)
        : base(flag)
        {
        }

        public override bool _canConvert(JsonElement element, IJsonConversionConfig config)
        {
            if (!base._canConvert(element, config))
            {
                return false;
            }

            using (System.Collections.Generic.List<System.Text.Json.JsonElement>.Enumerator items = JsonElementReader.GetArray(element).GetEnumerator())
            {
                while (items.MoveNext())
                {
                    JsonElement item = items.Current;
                    System.Nullable<bool> strictMode;
                    // A null element is reported only when strict mode is true, and in both modes
                    // it is skipped with continue. So a null never makes this method return false.
                    if (JsonElementReader.IsNullElement(new System.Nullable<JsonElement>(item)))
                    {
                        strictMode = config._strictMode;
                        if (strictMode.HasValue && strictMode.Value)
                        {
                            this.ReportConversionError((object)item, config, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17));
                        }

                        continue;
                    }

                    if (!JsonElementReader.IsNumber(item))
                    {
                        this.ReportConversionError((object)item, config, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(17));
                        return false;
                    }

                    // strictMode has three states. False skips the integer test, while true and
                    // unset both require an integer. For example, [1, 2.5] passes when strict mode
                    // is false but fails at 2.5 otherwise.
                    strictMode = config._strictMode;
                    if (strictMode.HasValue && !strictMode.Value)
                    {
                        continue;
                    }

                    if (!HashHelper._isInteger(JsonElementReader.GetNumber(item)))
                    {
                        this.ReportConversionError((object)item, config, (GrapeCity.DataVisualization.Chart.ErrorCode)EmbeddedArrays.GetInt(18));
                        return false;
                    }
                }
            }

            return true;
        }

        public override IConcat _fromJson(JsonElement element, IJsonConversionConfig config)
        {
            // Null elements are left out of this list, so [3, null, 5] gives a customArray of [3,
            // 5].
            System.Collections.Generic.List<int> indexes = new System.Collections.Generic.List<int>();
            using (System.Collections.Generic.List<System.Text.Json.JsonElement>.Enumerator items = JsonElementReader.GetArray(element).GetEnumerator())
            {
                while (items.MoveNext())
                {
                    JsonElement item = items.Current;
                    if (!JsonElementReader.IsNullElement(new System.Nullable<JsonElement>(item)))
                    {
                        ArrayExtensions.Append<int>(indexes, new int[] { JsonElementReader.GetInteger(item) });
                    }
                }
            }

            // The new options object is created without JSON and takes the caller's strict mode;
            // only ConcatKind and customArray are set here.
            return new ConcatOptions(default(System.Nullable<JsonElement>), config._strictMode) { ConcatKind = (GrapeCity.DataVisualization.Options.ConcatType)EmbeddedArrays.GetInt(19), customArray = indexes };
        }

        protected override IArraySchema BuildJsonSchema()
        {
            System.Collections.Generic.List<JsonSchemaDescription> schemas = new System.Collections.Generic.List<JsonSchemaDescription>();
            // The integer schema is built with no minimum or maximum.
            ArrayExtensions.Append<JsonSchemaDescription>(schemas, new JsonSchemaDescription[] { new IntegerSchema(default(System.Nullable<int>), default(System.Nullable<int>), false, false) });
            return new ArraySchema(schemas, default(System.Nullable<double>), default(System.Nullable<double>));
        }
    }
}
