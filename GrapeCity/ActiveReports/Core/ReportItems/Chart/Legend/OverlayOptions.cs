/*
 * Holds overlay settings: a type string, a display mode, a list of rules and three animations for
 * load, update and hover. Each property stores its value straight into its field after an equality
 * check, and only hoverAnimation is validated first, with a DurationValidator. The constructor
 * sets every field to null or default before applying any supplied JSON element, so the element's
 * values are kept.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;
using System.Text.Json;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class OverlayOptions : OptionBase, IStyled, IChartOption
    {
        /// <summary>
        /// Protected, so a derived class can set it without going through the virtual type
        /// property.
        /// </summary>
        protected string typeValue;
        private OverlayDisplay? _display;
        /// <summary>
        /// The list is stored by reference, not copied, so later changes to the caller's list show
        /// up here.
        /// </summary>
        private List<IRule> _rules;
        private IAnimation _loadAnimation;
        private IAnimation _updateAnimation;
        private IAnimationScaled _hoverAnimation;
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_RuleOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_RuleOption" })]
        public List<IRule> rules
        {
            get => _rules;
            set
            {
                // Reference comparison: a different list holding the same rules still replaces the
                // current one.
                if (_rules == value) return;
                _rules = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public virtual string type
        {
            get => typeValue;
            set
            {
                // Because of the null test, the assignment runs whenever no type is stored yet;
                // storing null over null changes nothing either way.
                if (typeValue != null && typeValue == value) return;
                typeValue = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(OverlayDisplay) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(OverlayDisplay) })]
        public OverlayDisplay? display
        {
            get => _display;
            set
            {
                if (_display == value) return;
                _display = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(AnimationConverter), new object[] { true })]
        [Converter(typeof(ElementConverter), new object[] { true, "_AnimationOption" })]
        public IAnimation loadAnimation
        {
            get => _loadAnimation;
            set
            {
                if (_loadAnimation == value) return;
                _loadAnimation = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(PrimaryConverter), new object[] { true })]
        [Converter(typeof(ElementConverter), new object[] { true, "_AnimationOption" })]
        public IAnimation updateAnimation
        {
            get => _updateAnimation;
            set
            {
                if (_updateAnimation == value) return;
                _updateAnimation = value;
            }
        }
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(LabelConverter), new object[] { true })]
        [Converter(typeof(ElementConverter), new object[] { true, "_HoverAnimationOption" })]
        [Validator(typeof(DurationValidator), new object[] { false })]
        public IAnimationScaled hoverAnimation
        {
            get => _hoverAnimation;
            set
            {
                // The validator runs before the comparison, keyed by Keys.HoverAnimation, so the
                // stored animation is the validator's result.
                value = new DurationValidator(false).validate(value, Keys.HoverAnimation, this);
                if (_hoverAnimation == value) return;
                _hoverAnimation = value;
            }
        }
        public OverlayOptions(JsonElement? option = null, bool? _strictMode = null)
            : base(default, _strictMode)
        {
            _rules = null;
            typeValue = null;
            _display = default;
            _loadAnimation = null;
            _updateAnimation = null;
            _hoverAnimation = null;
            // Applied after every field is reset, so the JSON values are not overwritten by the
            // defaults above.
            if (option != null) JsonHelper.ApplyStrictOptions<OverlayOptions>(this, option, _strictMode);
        }
    }
}
