/*
 * Supplies token values and default formats to the template engine while a flow label's text is
 * evaluated. Only one token name is recognised. Its format string selects the flow's rank, the key
 * of the flow's detail value, or the label of that detail's data field definition, each wrapped in
 * a FormattedValue with the shared formatter. Default format value and type come from the label's
 * value format, and queryInterface exposes this object for three interface ids. Unrecognised names
 * or formats, and missing data, yield null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class FlowTokenResolver : IEvaluationContext, ITokenValueProvider, IInterfaceQueryable, IIdentifierResolver, ITemplateFormatter
    {
        /// <summary>
        /// Flow whose rank and detail value are read on each token request.
        /// </summary>
        private readonly RankflowFlowView _owner;

        /// <summary>
        /// Value format of the label option; null when the option has none.
        /// </summary>
        private readonly IValueFormat _label_format;

        private readonly IValueFormatter _stringFormating;

        public FlowTokenResolver(
            RankflowFlowView _owner,
            IValueFormat _label_format,
            IValueFormatter _stringFormating)
        {
            this._owner = _owner;
            this._label_format = _label_format;
            this._stringFormating = _stringFormating;
        }

        public IStringifiable getTokenValue(string _name,
            string _format, System.Nullable<double> _navigableId)
        {
            // Any other token name yields null.
            if (_name == ResourceStrings.LookupString("", 57496))
            {
                return this._getRankFieldToken(_format);
            }

            return null;
        }

        private IStringifiable _getRankFieldToken(string _format)
        {
            if (_format == ResourceStrings.LookupString("", 60665))
            {
                // The int rank is widened to double before becoming a ChartValue; for example,
                // rank 3 becomes 3.0 before formatting.
                return new FormattedValue((ChartValue)(double)this._owner._getRankValue(),
                    this._stringFormating);
            }
            else if (_format == ResourceStrings.LookupString("", 60310))
            {
                // Returns null when the flow has no detail value or its key is null.
                var _det = this._owner._getDetailValue();
                if (_det != null)
                {
                    var _rk = _det._key();
                    if (_rk != (ChartValue)null)
                    {
                        return new FormattedValue(_rk, this._stringFormating);
                    }
                }
            }
            else if (_format == ResourceStrings.LookupString("", 61428))
            {
                // Returns null unless the detail value, its definition and the data field label
                // all exist.
                var _det = this._owner._getDetailValue();
                if (_det != null)
                {
                    if (_det._definition() != null)
                    {
                        var _title
                            = _det._definition()._dataFieldDefinition._label;

                        if (_title != null)
                        {
                            return new FormattedValue((ChartValue)_title, this._stringFormating);
                        }
                    }
                }
            }

            // Unmatched format strings also end here and yield null.
            return null;
        }

        /// <summary>
        /// Named identifiers are not resolved; every name gives null.
        /// </summary>
        public object getIdentifierValue(string _name)
        {
            return null;
        }

        /// <summary>
        /// Returns the label format's value, or null when the format or its value is null; the
        /// expression argument is not consulted.
        /// </summary>
        public string _getDefaultFormat(IExpressionSyntax _title_definition)
        {
            if (this._label_format != null)
            {
                if (this._label_format.value != null)
                {
                    return this._label_format.value;
                }
            }

            return null;
        }

        /// <summary>
        /// Same pattern as _getDefaultFormat, but for the format type.
        /// </summary>
        public string _getDefaultFormatType()
        {
            if (this._label_format != null)
            {
                if (this._label_format.type != null)
                {
                    return this._label_format.type;
                }
            }

            return null;
        }

        public IValueFormatter _getStringFormatting()
        {
            return this._stringFormating;
        }

        /// <summary>
        /// Returns itself for the three recognised interface ids and null for any other.
        /// </summary>
        public IInterfaceQueryable queryInterface(string _iid)
        {
            if (_iid == ResourceStrings.LookupString("", 62868)
                || _iid == ResourceStrings.LookupString("", 63733)
                || _iid == ResourceStrings.LookupString("", 59133))
            {
                return this;
            }

            return null;
        }
    }
}
