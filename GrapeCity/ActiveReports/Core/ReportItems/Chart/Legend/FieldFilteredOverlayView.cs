/*
 * A reference-line overlay view over a callout-capable view that decides, slice by slice, whether
 * the line applies. It takes everything from the IReferenceLine option returned by _getOption.
 * ShouldApplyStyle looks at the option's stroke and legend text. _getDataSlices slices the owner's
 * cartesian group view. MatchesFieldValue keeps a slice when its value field appears in the
 * option's field list. When there is no list, it keeps a slice whose field matches a pattern or
 * names one of the OHLC fields the encoding defines. ExtractPointValues reads slice values through
 * an owner that must be a CartesianPlotView3.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FieldFilteredOverlayView<TView, TOption, TDefinition> : ReferenceLineOverlay<TView, TOption, TDefinition> where TView : ICalloutPresenter where TOption : IReferenceLine where TDefinition : IOverlayDefinition, IDataSource<TOption>
    {
        public FieldFilteredOverlayView(TView view, TDefinition definition) : base(view, definition)
        {
        }
        /// <summary>
        /// A style that has a stroke returns the flag from embedded int entry 0 at once. Otherwise
        /// the answer depends only on legendText: null gives entry 0's flag and non-null gives
        /// entry 1's flag.
        /// </summary>
        protected override bool ShouldApplyStyle()
        {
            // A direct cast, so an option of any other type throws InvalidCastException.
            IReferenceLine option = (IReferenceLine)_getOption();
            int noStyle;
            // A null style skips the stroke check, so style.stroke is only read when style exists.
            if (option.style != null)
            {
                noStyle = 0;
            }
            else
            {
                noStyle = 1;
            }
            if (noStyle == 0)
            {
                int noStroke;
                if (option.style.stroke != null)
                {
                    noStroke = 0;
                }
                else
                {
                    noStroke = 1;
                }
                if (noStroke == 0)
                {
                    return EmbeddedArrays.GetInt(0) != 0;
                }
            }
            int hasLegendText;
            if (option.legendText == null)
            {
                hasLegendText = 0;
            }
            else
            {
                hasLegendText = 1;
            }
            if (hasLegendText == 0)
            {
                return EmbeddedArrays.GetInt(0) != 0;
            }
            return EmbeddedArrays.GetInt(1) != 0;
        }
        /// <summary>
        /// The detail level comes from embedded int entry 0 cast to DetailLevel. The last argument
        /// is true exactly when the option has no value. asArray converts the slicer's result into
        /// the list the base class expects.
        /// </summary>
        protected override System.Collections.Generic.List<PointGroupDescriptor> _getDataSlices(GroupView groupView)
        {
            return ArrayExtensions.asArray<PointGroupDescriptor>(new DataSlicer()._slice(groupView._getCartesianGroupView(), (GrapeCity.DataVisualization.Options.DetailLevel)EmbeddedArrays.GetInt(0), _getOption().value == null));
        }
        protected override IChartSeriesData ExtractPointValues(PointGroupDescriptor slice)
        {
            // _owner is cast directly, so an owner that isn't a CartesianPlotView3 throws
            // InvalidCastException. The slice's own value field picks which values are extracted.
            return PointValuesExtractor.extract((CartesianPlotView3)_owner, slice, slice._valueField());
        }
        /// <summary>
        /// Ignores the slice and returns the same flag from embedded entry 1 on every call.
        /// </summary>
        protected override bool MatchesDetailKey(PointGroupDescriptor slice)
        {
            return EmbeddedArrays.GetInt(1) != 0;
        }
        /// <summary>
        /// A slice with no value field gets entry 0's flag. When the option lists fields, only
        /// membership of the value field in that list counts. Without a list, a field that matches
        /// the pattern gets entry 1's flag, and any other field is checked against the encoding's
        /// defined OHLC field names.
        /// </summary>
        protected override bool MatchesFieldValue(PointGroupDescriptor slice, IFilterableEncoding encoding)
        {
            string valueField = slice._valueField();
            IReferenceLine option = (IReferenceLine)_getOption();
            int noValueField;
            if (valueField != null)
            {
                noValueField = 0;
            }
            else
            {
                noValueField = 1;
            }
            if (noValueField == 0)
            {
                int hasFields;
                if (option.@field == null)
                {
                    hasFields = 0;
                }
                else
                {
                    hasFields = 1;
                }
                if (hasFields == 0)
                {
                    int notMatched;
                    if (MatchesValuePattern(valueField))
                    {
                        notMatched = 0;
                    }
                    else
                    {
                        notMatched = 1;
                    }
                    if (notMatched == 0)
                    {
                        return EmbeddedArrays.GetInt(1) != 0;
                    }
                    // The encoding is read as an OhlcDefinition so that its high, low, open and
                    // close definitions can decide which names count.
                    OhlcDefinition ohlcDefinition = (object)encoding as OhlcDefinition;
                    // indexOf's position for the value field is checked against embedded entry 0,
                    // and the 1 or 0 produced is compared with that same entry to give the result.
                    return (ArrayExtensions.indexOf<string>(GetDefinedFieldNames(ohlcDefinition), valueField) < EmbeddedArrays.GetInt(0) ? 1 : 0) == EmbeddedArrays.GetInt(0);
                }
                // This check is the same membership test as the one above, run against the
                // option's own field list.
                return (ArrayExtensions.indexOf<string>(option.@field, valueField) < EmbeddedArrays.GetInt(0) ? 1 : 0) == EmbeddedArrays.GetInt(0);
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// A new JsRegExp is built from a looked-up pattern on every call. A match returns entry
        /// 1's flag and a miss returns entry 0's.
        /// </summary>
        private bool MatchesValuePattern(string valueField)
        {
            int noMatch;
            if (new JsRegExp(ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xF038), "").Test(valueField))
            {
                noMatch = 0;
            }
            else
            {
                noMatch = 1;
            }
            if (noMatch == 0)
            {
                return EmbeddedArrays.GetInt(1) != 0;
            }
            return EmbeddedArrays.GetInt(0) != 0;
        }

        /// <summary>
        /// Checks the high, low, open and close definitions in that order and appends one looked-up
        /// name for each one that isn't null. The list therefore follows that order, and a
        /// definition with none of them gives an empty list.
        /// </summary>
        private System.Collections.Generic.List<string> GetDefinedFieldNames(OhlcDefinition definition)
        {
            System.Collections.Generic.List<string> fieldNames = new System.Collections.Generic.List<string>();
            int noHigh;
            if (definition._highFieldDefinition != null)
            {
                noHigh = 0;
            }
            else
            {
                noHigh = 1;
            }
            if (noHigh == 0)
            {
                // The name goes into a new array, sized and indexed from embedded entries, before
                // Append adds it to the list.
                string[] highNames = new string[EmbeddedArrays.GetInt(1)];
                highNames[EmbeddedArrays.GetInt(0)] = ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xF67E);
                ArrayExtensions.Append<string>(fieldNames, highNames);
            }
            int noLow;
            if (definition._lowFieldDefinition != null)
            {
                noLow = 0;
            }
            else
            {
                noLow = 1;
            }
            if (noLow == 0)
            {
                string[] lowNames = new string[EmbeddedArrays.GetInt(1)];
                lowNames[EmbeddedArrays.GetInt(0)] = ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xF1A1);
                ArrayExtensions.Append<string>(fieldNames, lowNames);
            }
            int noOpen;
            if (definition._openFieldDefinition != null)
            {
                noOpen = 0;
            }
            else
            {
                noOpen = 1;
            }
            if (noOpen == 0)
            {
                string[] openNames = new string[EmbeddedArrays.GetInt(1)];
                openNames[EmbeddedArrays.GetInt(0)] = ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xF26F);
                ArrayExtensions.Append<string>(fieldNames, openNames);
            }
            int noClose;
            if (definition._closeFieldDefinition != null)
            {
                noClose = 0;
            }
            else
            {
                noClose = 1;
            }
            if (noClose == 0)
            {
                string[] closeNames = new string[EmbeddedArrays.GetInt(1)];
                closeNames[EmbeddedArrays.GetInt(0)] = ResourceStrings.LookupString("·Ü¾Õ—ÞüÏº‘Õ¦›Ü´á¶»", 0xF477);
                ArrayExtensions.Append<string>(fieldNames, closeNames);
            }
            return fieldNames;
        }
    }
}
