/*
 * Checks the first two entries of a value-option list and edits the list directly. A first entry
 * of Type GetInt(2) has its value clamped between GetDouble(25) and GetDouble(1), and
 * ValidateRange is called before each clamp. A first entry of any other Type is reported and
 * replaced by null. A second entry whose Type is not GetInt(14) is also reported and nulled. Later
 * entries are left alone.
 */
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueOptionListValidator : ValidatorBase<List<ValueOption>>
    {
        public ValueOptionListValidator(bool strict = true) : base(strict)
        {
        }
        public override List<ValueOption> validate(List<ValueOption> value, string propertyName, object target)
        {
            if (value == null)
            {
                return null;
            }
            // The Count checks guard the index reads, so a one-element list gives a null second
            // entry and an empty list skips both checks.
            ValueOption first = value.Count >= EmbeddedArrays.GetInt(1) ? ArrayExtensions.Get<ValueOption>(value, EmbeddedArrays.GetInt(0)) : null;
            ValueOption second = value.Count >= EmbeddedArrays.GetInt(2) ? ArrayExtensions.Get<ValueOption>(value, EmbeddedArrays.GetInt(1)) : null;
            if (first != null)
            {
                if ((int)first.Type == EmbeddedArrays.GetInt(2))
                {
                    if (first.value < EmbeddedArrays.GetDouble(25))
                    {
                        ValidateRange(first, EmbeddedArrays.GetInt(1) != 0, propertyName, target, new double?(-1));
                        // The clamp runs only after ValidateRange returns, so the bounded value is
                        // stored only if that call does not throw.
                        first.value = EmbeddedArrays.GetDouble(25);
                    }
                    else if (first.value > EmbeddedArrays.GetDouble(1))
                    {
                        ValidateRange(first, EmbeddedArrays.GetInt(1) != 0, propertyName, target, default(double?), new double?(EmbeddedArrays.GetInt(1)));
                        first.value = EmbeddedArrays.GetDouble(1);
                    }
                }
                else
                {
                    ValidateRange(first, EmbeddedArrays.GetInt(0) != 0, propertyName, target);
                    // The entry is set to null rather than removed, so the list keeps its length
                    // and the second entry keeps its position.
                    ArrayExtensions.Set<ValueOption>(value, EmbeddedArrays.GetInt(0), null);
                }
            }
            if (second != null && (int)second.Type != EmbeddedArrays.GetInt(14))
            {
                ValidateRange(second, EmbeddedArrays.GetInt(0) != 0, propertyName, target);
                // As with the first entry, the slot is nulled in place and the list length is
                // unchanged.
                ArrayExtensions.Set<ValueOption>(value, EmbeddedArrays.GetInt(1), null);
            }
            return value;
        }
    }
}
