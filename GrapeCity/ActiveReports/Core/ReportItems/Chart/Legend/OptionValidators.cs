/*
 * Validates and repairs chart legend option values in place: each validator class checks one kind
 * of value (data series lists, optional strings, tracker lists, transform lists, star or pixel
 * sizes, length-limited value lists and single value options). Each reports rejected entries
 * through ThrowValidationError with the design-time property name, then drops or replaces them so
 * the value returned can still be used. Most list validators walk the list from the end, so
 * removing an entry never shifts an entry that has not been visited yet.
 */
using System.Collections.Generic;
using System.Text.Json;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class DataSeriesListValidator : ValidatorBase<List<AcjOptions>>
    {
        public DataSeriesListValidator(bool enabledChange = true) : base(enabledChange)
        {}

        public override List<AcjOptions> validate(List<AcjOptions> target, string designTimePropertyName, object excludeChart)
        {
            if (target == null)
            {
                return null;
            }
            // The names are collected before any removal, so knownTypes[i] matches the original
            // target[i]. Null items and shapes add a null name, which keeps the indexes aligned.
            var knownTypes = new List<string>();
            foreach (var item in target)
            {
                ArrayExtensions.Append(knownTypes, item?.shape?.name);
            }

            // Walking backwards keeps the alignment: a splice only touches indexes at or above i,
            // so knownTypes[0..i) still matches target[0..i) when the next lower i is checked.
            for (int i = target.Count - 1; 0 <= i; i -= 1)
            {
                var target_i = ArrayExtensions.Get(target, i);
                if (target_i == null)
                {
                    ArrayExtensions.splice(target, i, 1);
                }
                else if (target_i.shape != null)
                {
                    string shapeType = target_i.shape.content;
                    string shapeName = ArrayExtensions.Get(knownTypes, i);
                    // An entry is a duplicate if its name already appears at a lower index, so the
                    // first occurrence is kept and later ones are removed. For example, names [a,
                    // b, a]: at i = 2, slice [a, b] contains a, so target[2] is removed.
                    if (ArrayExtensions.indexOf(ArrayExtensions.slice(knownTypes, 0, i), shapeName) >= 0)
                    {
                        ThrowValidationError(shapeName, designTimePropertyName, excludeChart, ErrorCode.InvalidValue);
                        ArrayExtensions.splice(target, i, 1);
                    }
                    else if (shapeType != null && StringUtil.indexOf(shapeType, ResourceStrings.LookupString("", 62898)) < 0 && StringUtil.indexOf(shapeType, ResourceStrings.LookupString("", 62987)) < 0)
                    {
                        ThrowValidationError(shapeType, designTimePropertyName, excludeChart, ErrorCode.InvalidValue);
                        ArrayExtensions.splice(target, i, 1);
                    }
                }
            }

            return target;
        }
    }

    internal class OptionalStringValidator : ValidatorBase<string>
    {
        public OptionalStringValidator(bool enabledChange = true) : base(enabledChange)
        {}

        public override string validate(string target, string designTimePropertyName, object excludeChart)
        {
            // An empty string is turned into null unless the chart is in strict mode. In strict
            // mode it is returned unchanged.
            if (target == "" && !IsStrict(excludeChart))
            {
                return null;
            }
            return target;
        }
    }

    internal class TrackerTypeListValidator : ValidatorBase<List<ITracker>>
    {
        /// <summary>
        /// Chooses which pair of tracker types is accepted: XY and Line when true, Dot and Line
        /// when false.
        /// </summary>
        private readonly bool useExtendedTypes;

        public TrackerTypeListValidator(bool enabledChange, bool useExtendedTypes = false) : base(enabledChange)
        {
            this.useExtendedTypes = useExtendedTypes;
        }

        public override List<ITracker> validate(List<ITracker> target, string designTimePropertyName, object excludeChart)
        {
            string n = default;
            if (target == null)
            {
                return null;
            }
            for (int i = target.Count - 1; 0 <= i; i -= 1)
            {
                var target_i = ArrayExtensions.Get(target, i);
                if (target_i == null)
                {
                    ArrayExtensions.splice(target, i, 1);
                }
                else if (useExtendedTypes && target_i.type != TrackerType.XY && target_i.type != TrackerType.Line || !useExtendedTypes && target_i.type != TrackerType.Dot && target_i.type != TrackerType.Line)
                {
                    // The enum value is converted to its string name so the error report shows a
                    // readable type rather than a number.
                    n = EnumHelper._toEnumStringFromEnumValue((int)target_i.type, typeof(TrackerType));
                    ThrowValidationError(n, designTimePropertyName, excludeChart, ErrorCode.InvalidValue);
                    ArrayExtensions.splice(target, i, 1);
                }
            }
            return target;
        }
    }

    internal class ChartItemListValidator : ValidatorBase<List<ITransform>>
    {
        public ChartItemListValidator(bool enabledChange = true) : base(enabledChange)
        {}

        public override List<ITransform> validate(List<ITransform> target, string designTimePropertyName, object excludeChart)
        {
            if (target == null)
            {
                return null;
            }
            // Entries that pass their check are collected first, and then target is filtered
            // against that collection. The list instance the caller holds is mutated rather than
            // replaced.
            var validItems = new List<ITransform>();
            foreach (var item in target)
            {
                // The type tests run in this order, so an item matching more than one branch is
                // only checked by the first one. Non-null items of any other type are kept without
                // checks, and null items are dropped.
                if (item is TransformOptions transformOptions)
                {
                    if (ValidateSeries(transformOptions, excludeChart))
                    {
                        ArrayExtensions.Append(validItems, item);
                    }
                }
                else if (item is DataTransform dataTransform)
                {
                    if (ValidateCalculate(dataTransform))
                    {
                        ArrayExtensions.Append(validItems, item);
                    }
                }
                else if (item is AggregateTransform aggregateTransform)
                {
                    if (ValidateAggregate(aggregateTransform, excludeChart))
                    {
                        ArrayExtensions.Append(validItems, item);
                    }
                }
                else if (item != null)
                {
                    ArrayExtensions.Append(validItems, item);
                }
            }

            // Equal counts mean every item passed, so the in-place removal pass is skipped.
            if (validItems.Count != target.Count)
            {
                for (int i = target.Count - 1; 0 <= i; i -= 1)
                {
                    if (ArrayExtensions.indexOf(validItems, ArrayExtensions.Get(target, i)) < 0)
                    {
                        ArrayExtensions.splice(target, i, 1);
                    }
                }
            }
            return target;
        }

        private bool ValidateSeries(SeriesOptions options, object excludeChart)
        {
            // names must hold exactly one entry. Any other count is reported only in strict mode,
            // but names is always cleared to null in this case, even when no error is reported.
            if (options.names != null && options.names.Count != 1)
            {
                bool? strict = GetStrictMode(excludeChart);
                if (strict.HasValue && strict.Value)
                {
                    ThrowValidationError(options.names, ResourceStrings.LookupString("", 60568), options, ErrorCode.InvalidValue);
                }
                options.names = null;
            }

            // A null field makes the item invalid without any report. An empty string is reported
            // and also rejected. The same null-then-empty pattern repeats for category.fieldAs,
            // valueFieldAs and outputAs.
            if (options.category == null)
            {
                return false;
            }
            if (options.category.fieldAs == null)
            {
                return false;
            }
            if (options.category.fieldAs == "")
            {
                ThrowValidationError(options.category.fieldAs, ResourceStrings.LookupString("", 57980), options, ErrorCode.InvalidValue);
                return false;
            }
            if (options.valueFieldAs == null)
            {
                return false;
            }
            if (options.valueFieldAs == "")
            {
                ThrowValidationError(options.valueFieldAs, ResourceStrings.LookupString("", 62373), options, ErrorCode.InvalidValue);
                return false;
            }
            if (options.outputAs == null)
            {
                return false;
            }
            if (options.outputAs == "")
            {
                ThrowValidationError(options.outputAs, ResourceStrings.LookupString("", 60714), options, ErrorCode.InvalidValue);
                return false;
            }
            return true;
        }

        private bool ValidateCalculate(ICalculateTransform transform)
        {
            if (transform.calculate == null)
            {
                return false;
            }
            // The raw JSON option is inspected because the calculate entry may be present with a
            // non-string JSON value. Such a value is reported and the transform is rejected.
            JsonElement? option = transform.option();
            string calculateKey = ResourceStrings.LookupString("", 62128);
            if (option.HasValue && JsonElementReader.HasProperty(option.Value, calculateKey))
            {
                option = transform.option();
                JsonElement value = JsonElementReader.GetProperty(option.Value, calculateKey);
                if (!JsonElementReader.IsString(value))
                {
                    ThrowValidationError(value, calculateKey, transform, ErrorCode.InvalidValue);
                    return false;
                }
            }

            // As with series, a missing outputAs silently rejects the transform, while an empty
            // one is reported first.
            if (transform.outputAs == null)
            {
                return false;
            }
            if (transform.outputAs == "")
            {
                ThrowValidationError(transform.outputAs, ResourceStrings.LookupString("", 57605), transform, ErrorCode.InvalidValue);
                return false;
            }
            return true;
        }

        private bool ValidateAggregate(IAggregateTransform transform, object excludeChart)
        {
            List<IAggregateItem> aggregates = transform.aggregate;
            if (aggregates == null)
            {
                return false;
            }
            // An empty aggregate list is reported only in strict mode, but it rejects the
            // transform in either mode.
            if (aggregates.Count == 0)
            {
                bool? strict = GetStrictMode(excludeChart);
                if (strict.HasValue && strict.Value)
                {
                    ThrowValidationError(aggregates, ResourceStrings.LookupString("", 60580), transform, ErrorCode.InvalidValue);
                }
                return false;
            }

            // The loop runs backwards so a splice never shifts an unvisited index. Null items are
            // skipped and stay in the list.
            for (int i = aggregates.Count - 1; 0 <= i; i -= 1)
            {
                IAggregateItem item = ArrayExtensions.Get(aggregates, i);
                if (item == null)
                {
                    continue;
                }
                // An empty outputAs is reported and cleared to null. The item is still kept if it
                // has a field, so it then skips the duplicate check below.
                if (item.outputAs == "")
                {
                    ThrowValidationError(item.outputAs, ResourceStrings.LookupString("", 60943), item, ErrorCode.InvalidValue);
                    item.outputAs = null;
                }
                if (item.field == null)
                {
                    ArrayExtensions.splice(aggregates, i, 1);
                }
                else if (item.outputAs != null)
                {
                    // If another item shares this outputAs, the current (higher-index) item is
                    // removed. For example, outputs [x, y, x]: at i = 2 a match is found and that
                    // item is removed; at i = 0 no other x remains, so it is kept.
                    if (HashHelper._find(aggregates, new Matcher<IAggregateItem>(other => other != item && other.outputAs == item.outputAs)) != null)
                    {
                        string outputAsKey = ResourceStrings.LookupString("", 60943);
                        ThrowValidationError(item.outputAs, outputAsKey, item, ErrorCode.DuplicateValue, ResourceStrings.LookupString("", 60943));
                        ArrayExtensions.splice(aggregates, i, 1);
                    }
                }
            }
            // The transform is valid only if at least one entry survives. Null entries that were
            // kept count toward this.
            return aggregates.Count > 0;
        }
    }

    internal class StarValueListValidator : ValidatorBase<List<ValueOption>>
    {
        public StarValueListValidator(bool enabledChange = true) : base(enabledChange)
        {}

        public override List<ValueOption> validate(List<ValueOption> target, string designTimePropertyName, object excludeChart)
        {
            if (target == null)
            {
                return null;
            }

            for (int i = 0; i < target.Count; i = i + 1)
            {
                var target_i = ArrayExtensions.Get(target, i);
                // A null entry is replaced with a star value of 1 instead of being removed, so the
                // list length never changes.
                if (target_i == null)
                {
                    ArrayExtensions.Set(target, i, ValueOptionFactory._starValueOption(1));
                    continue;
                }

                // Star and pixel entries with a positive value are kept as they are. A value of
                // zero or less is reported against a lower bound of 0 and replaced with star 1,
                // which also turns a bad pixel entry into a star entry.
                if (target_i.type == ValueOptionType.Star || target_i.type == ValueOptionType.Pixel)
                {
                    if (target_i.value <= 0)
                    {
                        ValidateRange(target_i, true, designTimePropertyName, excludeChart, 0, null, true, false);
                        ArrayExtensions.Set(target, i, ValueOptionFactory._starValueOption(1));
                    }
                    continue;
                }

                // Entries of any other type are reported and replaced with star 1.
                ValidateRange(target_i, false, designTimePropertyName, excludeChart, null, null, false, false);
                ArrayExtensions.Set(target, i, ValueOptionFactory._starValueOption(1));
            }
            return target;
        }
    }

    internal class MaxCountListValidator : ValidatorBase<List<ValueOption>>
    {
        /// <summary>
        /// Every entry that remains is passed through this validator, which carries the low and
        /// high bounds given to the constructor.
        /// </summary>
        private readonly BoundedValueValidator valueValidator;

        private readonly int? maxListLength;

        public MaxCountListValidator(bool enabledChange, double? lowValue = null, double? highValue = null, int? maxListLength = null) : base(enabledChange)
        {
            this.valueValidator = new BoundedValueValidator(enabledChange, lowValue, highValue, false, false, false);
            this.maxListLength = maxListLength;
        }

        public override List<ValueOption> validate(List<ValueOption> target, string designTimePropertyName, object excludeChart)
        {
            if (target == null)
            {
                return null;
            }
            if (this.maxListLength != null)
            {
                // The limit is only checked when one is configured. If the list is too long, the
                // whole list is reported, with each entry shown as its raw option when present,
                // otherwise as its numeric value.
                if (target.Count > this.maxListLength)
                {
                    List<object> targetTypes = new List<object>();
                    foreach (var target_i in target)
                    {
                        if (target_i == null)
                        {
                            ArrayExtensions.Append(targetTypes, (object)null);
                        }
                        else
                        {
                            ArrayExtensions.Append(targetTypes, target_i.option() != null ? (object)target_i.option() : target_i.value);
                        }
                    }

                    ThrowValidationError(targetTypes, designTimePropertyName, excludeChart, ErrorCode.InvalidValue);
                    // The list is spliced at the limit index, with null passed as the count.
                    ArrayExtensions.splice(target, this.maxListLength.Value, null);
                }
            }

            for (int i = 0; i < target.Count; i = i + 1)
            {
                // Each entry is replaced by whatever the bounded validator returns for it, so an
                // entry can be swapped for a different instance.
                ArrayExtensions.Set(target, i, this.valueValidator.validate(ArrayExtensions.Get(target, i), designTimePropertyName, excludeChart));
            }
            return target;
        }
    }

    internal class ValueOptionValidator : ValidatorBase<ValueOption>
    {
        public ValueOptionValidator(bool enabledChange = true) : base(enabledChange)
        {}

        public override ValueOption validate(ValueOption target, string designTimePropertyName, object excludeChart)
        {
            if (target == null)
            {
                return null;
            }

            // Percentages are clamped to the range 0 to 1 and reported against the bound they
            // crossed. For example, -0.2 becomes 0 and 1.5 becomes 1. Values already in range
            // return the same instance.
            if (target.type == ValueOptionType.Percentage)
            {
                if (target.value < 0)
                {
                    ValidateRange(target, true, designTimePropertyName, excludeChart, 0, null, false, false);
                    return ValueOptionFactory._percentageValueOption(0);
                }
                else if (target.value > 1)
                {
                    ValidateRange(target, true, designTimePropertyName, excludeChart, 1, null, false, false);
                    return ValueOptionFactory._percentageValueOption(1);
                }
                else
                {
                    return target;
                }
            }

            // A negative pixel value is reported and replaced with pixel 0. Zero and positive
            // values are kept.
            if (target.type == ValueOptionType.Pixel)
            {
                if (target.value >= 0)
                {
                    return target;
                }
                ValidateRange(target, true, designTimePropertyName, excludeChart, 0, null, false, false);
                return ValueOptionFactory._pixelValueOption(0);
            }

            // A zero-type option must carry the value 0. Any other value is reported and replaced
            // with a new zero option whose value is 0.
            if (target.type == ValueOptionType.Zero)
            {
                if (target.value == 0)
                {
                    return target;
                }
                ValidateRange(target, true, designTimePropertyName, excludeChart, null, null, false, false);
                return new ValueOption2(null, strictByDefault){type = ValueOptionType.Zero, value = 0};
            }

            // Any type not handled above is reported, and null is returned, so the option is
            // dropped.
            ValidateRange(target, false, designTimePropertyName, excludeChart, null, null, false, false);
            return null;
        }
    }
}
