/*
 * Holds a chart legend's settings as properties, each backed by a private field and tagged with
 * Converter attributes, plus a Validator attribute on some. The constructor resets every field,
 * then passes the instance, the JsonElement and the flag c to JsonHelper.ApplyStrictOptions, but
 * only when an element is given, so JSON values land on top of a blank state. Most setters store
 * the incoming value as is. The size, offset, ranges and itemSpace setters first pass the value
 * through a validator and store whatever it returns. The merge setter builds a new list without
 * repeated plot entries, and the template setter ignores null.
 */
using System.Collections.Generic;
using System.Text.Json;

#nullable disable
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>
    /// Represents the Options of Legend
    /// </summary>
    internal class LegendOptions : OptionBase, ILegendOptions, IChartOption, IPositionedItem
    {

        /// <summary>
        /// Null stands for a legend type that has not been set, and the constructor starts it
        /// there.
        /// </summary>
        private System.Nullable<DataVisualization.Options.LegendType> _legendtype;
        /// <summary>
        /// Specifies the type of the Legend. 
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.LegendType) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.LegendType) })]
        public System.Nullable<DataVisualization.Options.LegendType> type
        {
            get => _legendtype;
            set
            {
                // Lifted != on a nullable enum treats null and any value as different, so
                // assigning null clears a type that was set before, and assigning the same type
                // leaves the field unchanged.
                if(_legendtype != value)
                    _legendtype = value;
            }
        }

        /// <summary>
        /// This field is separate from _groupOrientation even though both use the same Orientation
        /// enum, so setting one never changes the other.
        /// </summary>
        private System.Nullable<DataVisualization.Chart.Orientation> _orientation;
        /// <summary>
        /// Specifies the population orientation of the data in Legend.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Chart.Orientation) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Chart.Orientation) })]
        public System.Nullable<DataVisualization.Chart.Orientation> orientation
        {
            get => _orientation;
            set
            {
                // Null and a value compare as different here, so null can clear an orientation
                // that was set.
                if(_orientation != value)
                    _orientation = value;
            }
        }

        /// <summary>
        /// The position is kept nullable, like most enum settings here, so that "not set" can be
        /// told apart from any member of LegendPosition.
        /// </summary>
        private System.Nullable<DataVisualization.Options.LegendPosition> _position;
        /// <summary>
        /// Specifies the position of the legend in the chart.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.LegendPosition) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.LegendPosition) })]
        public System.Nullable<DataVisualization.Options.LegendPosition> position
        {
            get => _position;
            set
            {
                // Assigning null removes a stored position; assigning the stored position again
                // changes nothing.
                if(_position != value)
                    _position = value;
            }
        }



        /// <summary>
        /// The field is read and written only through the title property, and the constructor
        /// starts it at null.
        /// </summary>
        private string _title;
        /// <summary>
        /// Specifies the title of the legend. If Legend Title isn't defined, Legend Title attr won't be displayed.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string title
        {
            get => _title;
            set
            {
                // String != compares contents, so assigning the same text keeps the current field.
                // When the field is null, any value, null included, is stored.
                if(_title == null || _title != value)
                    _title = value;
            }
        }

        /// <summary>
        /// This uses the same Position enum as labelPosition, but the two fields are independent.
        /// </summary>
        private System.Nullable<DataVisualization.Options.Position> _titlePosition;
        /// <summary>
        /// Specifies the title position of the legend in the chart. Title position can be displayed as Left, Right, Top, or Bottom.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.Position) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.Position) })]
        public System.Nullable<DataVisualization.Options.Position> titlePosition
        {
            get => _titlePosition;
            set
            {
                // Nullable comparison lets null replace a stored title position.
                if(_titlePosition != value)
                    _titlePosition = value;
            }
        }


        /// <summary>
        /// The setter compares with !=, which for this class is reference equality unless
        /// LegendStyleOption overloads the operator, so a different instance with equal settings
        /// still replaces the field.
        /// </summary>
        private LegendStyleOption _style;
        /// <summary>
        /// Specify whether or not to display series style effects
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementConverter), new object[] { true, "_LegendStyleOption" })]
        public LegendStyleOption style
        {
            get => _style;
            set
            {
                if(_style != value)
                    _style = value;
            }
        }

        /// <summary>
        /// textStyle, titleStyle and hoverStyle all name the element _TextStyleOption in their
        /// ElementConverter, so the same shape of data feeds each. Their fields are independent,
        /// but assigning one object to two of them makes the two properties share that object.
        /// </summary>
        private TextStyleOption _textStyle;
        /// <summary>
        /// Gets and sets the text style for Legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption textStyle
        {
            get => _textStyle;
            set
            {
                // The incoming object is stored by reference, null included, so later changes made
                // to it through another holder show up here.
                if(_textStyle != value)
                    _textStyle = value;
            }
        }

        /// <summary>
        /// The converter setup is the same as for textStyle, while the value applies to the
        /// legend's title.
        /// </summary>
        private TextStyleOption _titleStyle;
        /// <summary>
        /// Gets and sets the text style for the title of the Legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption titleStyle
        {
            get => _titleStyle;
            set
            {
                if(_titleStyle != value)
                    _titleStyle = value;
            }
        }

        /// <summary>
        /// The converter setup is the same as for textStyle, with a separate field for the hover
        /// text style.
        /// </summary>
        private TextStyleOption _hoverStyle;
        /// <summary>
        /// Gets and sets the highlight text style for Legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_TextStyleOption" })]
        public TextStyleOption hoverStyle
        {
            get => _hoverStyle;
            set
            {
                if(_hoverStyle != value)
                    _hoverStyle = value;
            }
        }

        /// <summary>
        /// This is the one list property whose setter runs a validator. items and plugins store the
        /// given list, and merge copies it.
        /// </summary>
        private List<ILegendRange> _ranges;
        /// <summary>
        /// Sets the ranges of Legend
        /// </summary>
        [Converter(typeof(NestedListConverter), new object[] { false })]
        [Converter(typeof(ElementListConverter), new object[] { false, "_LegendRangeOption", false, true })]
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Validator(typeof(DataPointListValidator), new object[] { false })]
        public List<ILegendRange> ranges
        {
            get => _ranges;
            set
            {
                // The incoming list is replaced by what DataPointListValidator returns, given a
                // resource string and this instance, so the comparison and store below see the
                // validated result rather than the caller's argument.
                value = new DataPointListValidator(false).validate(value, ResourceStrings.LookupString("", 61562), this);
                // List != is reference equality, so passing the very list already stored leaves
                // the field unchanged, while an equal but distinct list replaces it.
                if(_ranges != value)
                    _ranges = value;
            }
        }

        /// <summary>
        /// The field is typed as the IGradient interface, so any implementation may be stored. The
        /// attributes add EnabledFlagConverter next to the element converter for
        /// _LegendGradientOption.
        /// </summary>
        private IGradient _gradient;
        /// <summary>
        /// Gets and sets LegendGradient of the Legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(EnabledFlagConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_LegendGradientOption" })]
        public IGradient gradient
        {
            get => _gradient;
            set
            {
                // With interface-typed operands, != resolves to reference comparison, so only a
                // different instance, or null, replaces the gradient.
                if(_gradient != value)
                    _gradient = value;
            }
        }

        /// <summary>
        /// padding, itemPadding and groupPadding carry the same four converters, so they accept the
        /// same input forms. Unlike the size properties, they have no validator, and any object,
        /// null included, is stored.
        /// </summary>
        private PaddingOption _padding;
        /// <summary>
        /// Gets and sets the Padding of the Legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ThicknessConverter), new object[] { false })]
        [Converter(typeof(PixelBoxSpacingConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PaddingOption", true })]
        public PaddingOption padding
        {
            get => _padding;
            set
            {
                if(_padding != value)
                    _padding = value;
            }
        }

        /// <summary>
        /// This is kept apart from padding, so item spacing and overall legend padding can be set
        /// independently.
        /// </summary>
        private PaddingOption _itemPadding;
        /// <summary>
        /// Gets and sets the Padding of the item of the Legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ThicknessConverter), new object[] { false })]
        [Converter(typeof(PixelBoxSpacingConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PaddingOption", true })]
        public PaddingOption itemPadding
        {
            get => _itemPadding;
            set
            {
                if(_itemPadding != value)
                    _itemPadding = value;
            }
        }

        /// <summary>
        /// width, height, maxWidth and maxHeight share one pattern. A new BoundedValueValidator
        /// with the bounds 0 and 1 from the attribute is built on every set, and its result, not
        /// the raw argument, is stored.
        /// </summary>
        private ValueOption _width;
        /// <summary>
        /// Represent preferred width of Legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageValueConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageConverter), new object[] { false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public ValueOption width
        {
            get => _width;
            set
            {
                // The validator is built per call, so no validator state carries over between
                // assignments. The arguments match those of the other three size setters.
                var validator = new BoundedValueValidator(false, 0, 1, false, false, false);
                // Each size property passes its own resource string id. Because value is
                // overwritten with the validator's return, whatever validate yields is what the
                // field keeps.
                value = validator.validate(value, ResourceStrings.LookupString("", 62959), this);
                if(_width != value)
                    _width = value;
            }
        }

        /// <summary>
        /// This validates the same way as width, with its own resource string passed to the
        /// validator.
        /// </summary>
        private ValueOption _height;
        /// <summary>
        /// Represent preferred height of legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageValueConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageConverter), new object[] { false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public ValueOption height
        {
            get => _height;
            set
            {
                // The bounds 0 and 1 are hard-coded here as well as in the attribute, so a change
                // to the allowed range has to be made in both places.
                var validator = new BoundedValueValidator(false, 0, 1, false, false, false);
                value = validator.validate(value, ResourceStrings.LookupString("", 57724), this);
                if(_height != value)
                    _height = value;
            }
        }

        /// <summary>
        /// This validates like width and height. The shown code does not compare maxWidth with
        /// width, so a preferred width above the maximum is not rejected here.
        /// </summary>
        private ValueOption _maxWidth;
        /// <summary>
        /// Represent max width of legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageValueConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageConverter), new object[] { false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public ValueOption maxWidth
        {
            get => _maxWidth;
            set
            {
                var validator = new BoundedValueValidator(false, 0, 1, false, false, false);
                value = validator.validate(value, ResourceStrings.LookupString("", 59759), this);
                if(_maxWidth != value)
                    _maxWidth = value;
            }
        }

        /// <summary>
        /// This validates like the other size properties. The maximum and preferred heights are set
        /// independently.
        /// </summary>
        private ValueOption _maxHeight;
        /// <summary>
        /// Represent maximum height of legend
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageValueConverter), new object[] { false })]
        [Converter(typeof(PixelPercentageConverter), new object[] { false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(BoundedValueValidator), new object[] { false, 0, 1 })]
        public ValueOption maxHeight
        {
            get => _maxHeight;
            set
            {
                var validator = new BoundedValueValidator(false, 0, 1, false, false, false);
                value = validator.validate(value, ResourceStrings.LookupString("", 59650), this);
                if(_maxHeight != value)
                    _maxHeight = value;
            }
        }

        /// <summary>
        /// The field name differs from the property name items. The setter keeps the caller's list
        /// object, so later changes to that list show through this property, unlike merge, which
        /// copies.
        /// </summary>
        private List<ILegendItem2> _legendItems;
        /// <summary>
        /// Represent the items of legend
        /// </summary>
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_LegendItemOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_LegendItemOption" })]
        public List<ILegendItem2> items
        {
            get => _legendItems;
            set
            {
                if(_legendItems != value)
                    _legendItems = value;
            }
        }

        /// <summary>
        /// This is the only non-nullable enum setting and the only property without an
        /// ObjectConverter attribute. It cannot express "unset" and starts at the enum's default
        /// value, with underlying value zero.
        /// </summary>
        private DataVisualization.Options.SortOrder _sortOrder;
        /// <summary>
        /// Represent the order of legend items list
        /// </summary>
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.SortOrder) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.SortOrder) })]
        public DataVisualization.Options.SortOrder sortOrder
        {
            get => _sortOrder;
            set
            {
                // Plain enum comparison: the field changes only when a different member is
                // assigned.
                if(_sortOrder != value)
                    _sortOrder = value;
            }
        }

        /// <summary>
        /// This is stored as a plain string with no parsing or validation in the setter.
        /// </summary>
        private string _template;
        /// <summary>
        /// Sets the template opntion for legend to customize its content.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(StringConverter), new object[] { true })]
        public string template
        {
            get => _template;
            set
            {
                // A null assignment is ignored, so once a template is set it can't be cleared back
                // to null through this property. Any non-null string replaces it.
                if(value != null)
                    _template = value;
            }
        }



        /// <summary>
        /// This is written with the ? shorthand, but it is the same Nullable enum form as the other
        /// alignment settings.
        /// </summary>
        private DataVisualization.Options.HAlign? _hAlign;
        /// <summary>
        /// Legend Horizontal Alignment.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.HAlign) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.HAlign) })]
        public DataVisualization.Options.HAlign? hAlign
        {
            get => _hAlign;
            set
            {
                // Null compares unequal to a set alignment, so assigning null clears it.
                if(_hAlign != value)
                    _hAlign = value;
            }
        }

        /// <summary>
        /// This pairs with hAlign for alignment on the other axis. The two fields are set
        /// independently.
        /// </summary>
        private DataVisualization.Options.VAlign? _vAlign;
        /// <summary>
        /// Legend Vertial Alignment.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.VAlign) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.VAlign) })]
        public DataVisualization.Options.VAlign? vAlign
        {
            get => _vAlign;
            set
            {
                if(_vAlign != value)
                    _vAlign = value;
            }
        }


        /// <summary>
        /// This shares the Position enum with titlePosition and is stored separately.
        /// </summary>
        private System.Nullable<DataVisualization.Options.Position> _labelPosition;
        /// <summary>
        /// Specifies the data label position.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.Position) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.Position) })]
        public System.Nullable<DataVisualization.Options.Position> labelPosition
        {
            get => _labelPosition;
            set
            {
                if(_labelPosition != value)
                    _labelPosition = value;
            }
        }


        /// <summary>
        /// This is a group-level alignment and separate from hAlign, although both use the HAlign
        /// enum.
        /// </summary>
        private System.Nullable<DataVisualization.Options.HAlign> _groupHAlign;
        /// <summary>
        /// Specifies the horizontal alignment of the group content.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.HAlign) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.HAlign) })]
        public System.Nullable<DataVisualization.Options.HAlign> groupHAlign
        {
            get => _groupHAlign;
            set
            {
                if(_groupHAlign != value)
                    _groupHAlign = value;
            }
        }


        /// <summary>
        /// This is a group-level alignment and separate from vAlign, although both use the VAlign
        /// enum.
        /// </summary>
        private System.Nullable<DataVisualization.Options.VAlign> _groupVAlign;
        /// <summary>
        /// Specifies the vertical alignment of the group content.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Options.VAlign) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Options.VAlign) })]
        public System.Nullable<DataVisualization.Options.VAlign> groupVAlign
        {
            get => _groupVAlign;
            set
            {
                if(_groupVAlign != value)
                    _groupVAlign = value;
            }
        }

        /// <summary>
        /// left and top validate with NullableDoubleValidator bounded by 0 and 1. Its first
        /// argument is true here, as in their attributes, while the size validators get false.
        /// </summary>
        private System.Nullable<double> _left;
        /// <summary>
        /// Horizontal offset relative to the position of the layer. Accepts values between 0.0 and 1.0.
        /// Positive values offset to the right.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 0, 1 })]
        public System.Nullable<double> left
        {
            get => _left;
            set
            {
                // The validator is built on each assignment, with the bounds repeated from the
                // attribute.
                var validator = new NullableDoubleValidator(true, 0, 1, false, false, false, false);
                // The validated result replaces value before the comparison, so the field only
                // ever receives what validate returns.
                value = validator.validate(value, ResourceStrings.LookupString("", 58892), this);
                // Nullable double comparison: two nulls are equal, and null versus a number
                // differ, so null can clear an offset.
                if(_left != value)
                    _left = value;
            }
        }

        /// <summary>
        /// This offset is independent of left. Each is validated on its own.
        /// </summary>
        private System.Nullable<double> _top;
        /// <summary>
        /// Vertical offset relative to the position of the layer. Accepts values between 0.0 and 1.0.
        /// Positive values offset to the bottom.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(DoubleConverter), new object[] { true })]
        [Validator(typeof(NullableDoubleValidator), new object[] { true, 0, 1 })]
        public System.Nullable<double> top
        {
            get => _top;
            set
            {
                var validator = new NullableDoubleValidator(true, 0, 1, false, false, false, false);
                // This passes its own resource string id, and otherwise follows the same steps as
                // the left setter.
                value = validator.validate(value, ResourceStrings.LookupString("", 63074), this);
                if(_top != value)
                    _top = value;
            }
        }

        /// <summary>
        /// This has the same converters as padding and itemPadding and no validator.
        /// </summary>
        private PaddingOption _groupPadding;
        /// <summary>
        /// Padding around group.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ThicknessConverter), new object[] { false })]
        [Converter(typeof(PixelBoxSpacingConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_PaddingOption", true })]
        public PaddingOption groupPadding
        {
            get => _groupPadding;
            set
            {
                if(_groupPadding != value)
                    _groupPadding = value;
            }
        }


        /// <summary>
        /// This is independent of orientation, which also uses the Orientation enum.
        /// </summary>
        private System.Nullable<DataVisualization.Chart.Orientation> _groupOrientation;
        /// <summary>
        /// Specifies the group orientation of the data in Legend.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(EnumConverter2), new object[] { true, typeof(DataVisualization.Chart.Orientation) })]
        [Converter(typeof(EnumConverter), new object[] { true, typeof(DataVisualization.Chart.Orientation) })]
        public System.Nullable<DataVisualization.Chart.Orientation> groupOrientation
        {
            get => _groupOrientation;
            set
            {
                if(_groupOrientation != value)
                    _groupOrientation = value;
            }
        }

        /// <summary>
        /// This uses SpacingConverter and BoxSpacingConverter, unlike the padding properties, which
        /// use ThicknessConverter and PixelBoxSpacingConverter, although all name an
        /// ElementConverter with the extra true argument.
        /// </summary>
        private MarginOption _margin;
        /// <summary>
        /// Spacing of the group label and the plot itself.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(SpacingConverter), new object[] { false })]
        [Converter(typeof(BoxSpacingConverter), new object[] { false })]
        [Converter(typeof(ElementConverter), new object[] { false, "_MarginOption", true })]
        public MarginOption margin
        {
            get => _margin;
            set
            {
                if(_margin != value)
                    _margin = value;
            }
        }

        /// <summary>
        /// This is the only setter that rebuilds the incoming list, so the stored list is never the
        /// caller's object.
        /// </summary>
        private List<LegendItem6> _merge;
        /// <summary>
        /// Specifies the legend type of plots when the plots share the same legend.
        /// </summary>
        [Converter(typeof(ParsedListConverter), new object[] { true })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(LegendListConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_MergeLegendTypeOption", true })]
        public List<LegendItem6> merge
        {
            get => _merge;
            set
            {
                // Assigning the list already stored, or null when the field is already null, skips
                // the rebuild.
                if(_merge != value)
                {
                    // Null clears the field at once, without building a copy.
                    if(value == null)
                    {
                        _merge = null;
                        return;
                    }
                    // A new list receives the kept entries, so later edits to the caller's list do
                    // not reach _merge.
                    List<LegendItem6> tmpPlots = new List<LegendItem6>();
                    foreach(var m in value)
                    {
                        // An entry is skipped when an earlier kept, non-null entry has the same
                        // plotName and type. A null entry never matches, so nulls are not filtered
                        // out. For example, with (A, line), (A, bar), (A, line), the third is
                        // skipped once the first two are in tmpPlots.
                        if(ArrayExtensions.AnyMatches(tmpPlots, b => b != null && m != null && (b.plotName == m.plotName && b.type == m.type)) == false)
                            ArrayExtensions.Append(tmpPlots, new[] { m });
                    }
                    // The rebuilt list becomes the field, keeping the first occurrence of each
                    // plotName and type pair in input order.
                    _merge = tmpPlots;
                }
            }
        }

        #region BaseExtensions

        /// <summary>
        /// This is the only value property checked by NonNegativeValueValidator rather than a
        /// bounded one, so no upper limit is applied here.
        /// </summary>
        private ValueOption _itemSpace;
        /// <summary>
        /// Gets or sets the space among legend items.
        /// </summary>
        [Converter(typeof(ObjectConverter), new object[] { false })]
        [Converter(typeof(ValueOptionTypeConverter), new object[] { false })]
        [Converter(typeof(PixelValueConverter), new object[] { false })]
        [Converter(typeof(ConverterBase2), new object[] { false })]
        [Validator(typeof(NonNegativeValueValidator), new object[] { false })]
        public ValueOption itemSpace
        {
            get => _itemSpace;
            set
            {
                // No bounds are passed here, unlike the size and offset validators.
                var validator = new NonNegativeValueValidator(false);
                // The validator's result, not the raw argument, is compared and stored.
                value = validator.validate(value, ResourceStrings.LookupString("", 60439), this);
                if(_itemSpace != value)
                    _itemSpace = value;
            }
        }

        #endregion BaseExtensions


        /// <summary>
        /// The converters name the element _ConfigPluginOption. The setter keeps the caller's list
        /// by reference.
        /// </summary>
        private List<IPlugin> _plugins;
        /// <summary>
        /// Specifies the plugin to be utilized in any of the instance members.
        /// </summary>
        [Converter(typeof(NamedItemListConverter), new object[] { true, "_ConfigPluginOption" })]
        [Converter(typeof(ObjectConverter), new object[] { true })]
        [Converter(typeof(ElementListConverter), new object[] { true, "_ConfigPluginOption" })]
        public List<IPlugin> plugins
        {
            get => _plugins;
            set
            {
                // List reference comparison: an equal but distinct list still replaces the field.
                if(_plugins != value)
                    _plugins = value;
            }
        }



        /// <summary>
        /// e is not forwarded. The base always receives a null element together with the same c, so
        /// the JSON in e is read only at the end of this constructor, after all fields are reset.
        /// </summary>
        public LegendOptions(JsonElement? e = null, bool? c = null) : base(default(JsonElement?), c)
        {
            // Every field is set to null, or to the enum default for sortOrder, before any JSON is
            // applied, so ApplyStrictOptions starts from a blank state.
            _legendtype = null;
            _orientation = null;
            _position = null;
            _title = null;
            _titlePosition = null;
            _style = null;
            _textStyle = null;
            _titleStyle = null;
            _hoverStyle = null;
            _ranges = null;
            _gradient = null;
            _padding = null;
            _itemPadding = null;
            _width = null;
            _height = null;
            _maxWidth = null;
            _maxHeight = null;
            _legendItems = null;
            // Because sortOrder is not nullable, it gets the enum's default value rather than
            // null.
            _sortOrder = default(DataVisualization.Options.SortOrder);
            _template = null;
            _hAlign = null;
            _vAlign = null;
            _labelPosition = null;
            _groupHAlign = null;
            _groupVAlign = null;
            _left = null;
            _top = null;
            _groupPadding = null;
            _groupOrientation = null;
            _margin = null;
            _merge = null;
            _itemSpace = null;
            _plugins = null;
            // With no element, the object stays blank. With one, ApplyStrictOptions receives this
            // instance, the element and c, after the resets above.
            if(e.HasValue)
                JsonHelper.ApplyStrictOptions<LegendOptions>(this, e, c);
        }

    }
}
