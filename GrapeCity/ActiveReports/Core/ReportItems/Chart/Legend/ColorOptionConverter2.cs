/*
 * Reads a gradient stop from a JSON element by applying the element's options to a new ColorStop3
 * built in the context's strict mode. _canConvert runs the base check first, then applies the
 * options to a stop it does not keep. _fromJson returns null unless a looked-up property is
 * present and holds a string and the built stop has a color.
 */
using GrapeCity.DataVisualization.Chart;
using System.Text.Json;
using System.Text.Json.Serialization;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ColorOptionConverter2 : JsonConverterBase<IGradientStop2>
    {
        #region public methods

        public ColorOptionConverter2(bool strict) : base(strict)
        {
        }

        public override bool _canConvert(JsonElement input, IJsonConversionConfig ctx)
        {
            if (base._canConvert(input, ctx))
            {
                // The stop built here is not kept; once the base check passes, the result is true.
                JsonHelper.ApplyOptions(new ColorStop3(null, ctx._strictMode), input, ctx);
                return true;
            }

            return false;
        }

        public override IGradientStop2 _fromJson(JsonElement input, IJsonConversionConfig ctx)
        {
            // The property name comes from the resource table, and a missing property gives null
            // rather than an error.
            if (!JsonElementReader.HasProperty(input, ResourceStrings.LookupString("", 63723)))
                return null;
            ColorStop3 y = new ColorStop3(null, ctx._strictMode);
            JsonHelper.ApplyOptions(y, input, ctx);
            // Options are applied before the string check, so a non-string property still passes
            // through ApplyOptions before null is returned.
            if (y.color == null)
                return null;
            if (!JsonElementReader.IsString(JsonElementReader.GetProperty(input, ResourceStrings.LookupString("", 63723))))
                return null;
            return y;
        }
        #endregion

        protected override JsonSchemaDescription BuildSchemaDescription()
        {
            // The schema points to a shared definition by looked-up name rather than describing
            // the stop inline.
            return new ReferenceSchema(ResourceStrings.LookupString("", 61013));
        }
    }
}
