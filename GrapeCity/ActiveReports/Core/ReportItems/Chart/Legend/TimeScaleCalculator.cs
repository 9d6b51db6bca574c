/*
 * Computes axis ranges and date-based tick positions for a time axis whose values are numeric date
 * stamps. calculateTicks sets up a TickGenerator over the start and end dates and turns the
 * interval into a TickSpan. It converts that span into a whole step count in the unit chosen by
 * the date mode, then runs the generator with one nested step class as its advance callback. Each
 * step class changes the ScriptDate it is given in place, which the generator needs in order to
 * move forward. A result longer than the optional cap is discarded as null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class TimeScaleCalculator : IDateScaleCalculator, ChartSeries3, IInterfaceQueryable
    {
        public IMinMax calculateMinMax(
      System.Nullable<double> min,
      System.Nullable<double> max)
        {
            // Missing bounds are replaced by the constant at index 0, so unlike the linear
            // calculator the returned range always has both values.
            double minValue = min.HasValue ? min.Value : EmbeddedArrays.GetDouble(0);
            return new AxisRange(new System.Nullable<double>(minValue), new System.Nullable<double>(max.HasValue ? max.Value : EmbeddedArrays.GetDouble(0)));
        }

        public IMinMax calculateCustomMinMax(
      System.Nullable<double> min,
      System.Nullable<double> max,
      System.Nullable<double> customMin,
      System.Nullable<double> customMax)
        {
            IMinMax range = this.calculateMinMax(min, max);
            // Custom bounds replace the computed ones only when present, after any missing values
            // have already been filled.
            if (customMin.HasValue)
                range.Minimum = customMin;
            if (customMax.HasValue)
                range.Maximum = customMax;
            return range;
        }

        public IMinMax adjustMinMaxByOrigin(double min, double max, double origin)
        {
            // A NaN origin leaves the range unchanged. Otherwise one side is widened to reach the
            // origin, e.g. min 100, max 200, origin 50 gives 50 to 200.
            if (!NumberUtil.isNaN(origin))
            {
                if (origin < min)
                    min = origin;
                else if (origin > max)
                    max = origin;
            }
            return new AxisRange(new System.Nullable<double>(min), new System.Nullable<double>(max));
        }

        public System.Collections.Generic.List<double> calculateTicks(
      double min,
      double max,
      double interval,
      System.Nullable<GrapeCity.DataVisualization.Options.DateMode> dateMode,
      System.Nullable<double> maxCount = null)
        {
            // The generator holds the state for this call (bounds, cap and output list), which the
            // GenerateTicks delegate reads and writes.
            TickGenerator generator = new TickGenerator();
            generator.MaxCount = maxCount;
            generator.Ticks = new System.Collections.Generic.List<double>();
            generator.Start = new ScriptDate(new System.Nullable<double>(min), (System.TimeZoneInfo)null);
            generator.End = new ScriptDate(new System.Nullable<double>(max), (System.TimeZoneInfo)null);
            // The interval is scaled by two fixed factors into a TickSpan, and each date mode
            // below reads this span in its own unit.
            TickSpan span = new TickSpan(EmbeddedArrays.GetDouble(61) * interval * EmbeddedArrays.GetDouble(80));
            // Year, month, week and day counts are each rounded from the span's day total and are
            // computed before the switch, whatever mode is chosen.
            double years = MathHelper.round(new System.Nullable<double>(span.TotalDays / EmbeddedArrays.GetDouble(81)));
            double months = MathHelper.round(new System.Nullable<double>(span.TotalDays / EmbeddedArrays.GetDouble(82)));
            double weeks = MathHelper.round(new System.Nullable<double>(span.TotalDays / EmbeddedArrays.GetDouble(76)));
            double days = MathHelper.round(new System.Nullable<double>(span.TotalDays));
            DelegateAction generate = new DelegateAction(generator.GenerateTicks);
            // With no date mode, or a mode not listed below, nothing is generated and the empty
            // list is returned.
            if (dateMode.HasValue)
            {
                switch (dateMode.GetValueOrDefault())
                {
                    case GrapeCity.DataVisualization.Options.DateMode.Year:
                        YearStep yearStep = new YearStep();
                        // A rounded count at or below the constant at index 0 falls back to the
                        // constant at index 1. Every mode below applies the same fallback to its
                        // own count.
                        yearStep.Step = years <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : years;
                        generate(new ScaleValueAction(yearStep.AddYears));
                        break;
                    case GrapeCity.DataVisualization.Options.DateMode.Month:
                        MonthStep monthStep = new MonthStep();
                        monthStep.Step = months <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : months;
                        generate(new ScaleValueAction(monthStep.AddMonths));
                        break;
                    case GrapeCity.DataVisualization.Options.DateMode.Week:
                        WeekStep weekStep = new WeekStep();
                        weekStep.Step = weeks <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : weeks;
                        generate(new ScaleValueAction(weekStep.AddWeeks));
                        break;
                    case GrapeCity.DataVisualization.Options.DateMode.Day:
                        DayStep dayStep = new DayStep();
                        dayStep.Step = days <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : days;
                        generate(new ScaleValueAction(dayStep.AddDays));
                        break;
                    case GrapeCity.DataVisualization.Options.DateMode.Hour:
                        HourStep hourStep = new HourStep();
                        // Hour, minute and second counts are rounded from TotalSeconds divided by
                        // each mode's own constant.
                        double hours = MathHelper.round(new System.Nullable<double>(span.TotalSeconds / EmbeddedArrays.GetDouble(83)));
                        hourStep.Step = hours <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : hours;
                        generate(new ScaleValueAction(hourStep.AddHours));
                        break;
                    case GrapeCity.DataVisualization.Options.DateMode.Minute:
                        MinuteStep minuteStep = new MinuteStep();
                        double minutes = MathHelper.round(new System.Nullable<double>(span.TotalSeconds / EmbeddedArrays.GetDouble(43)));
                        minuteStep.Step = minutes <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : minutes;
                        generate(new ScaleValueAction(minuteStep.AddMinutes));
                        break;
                    case GrapeCity.DataVisualization.Options.DateMode.Second:
                        SecondStep secondStep = new SecondStep();
                        double seconds = MathHelper.round(new System.Nullable<double>(span.TotalSeconds));
                        secondStep.Step = seconds <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : seconds;
                        generate(new ScaleValueAction(secondStep.AddSeconds));
                        break;
                    case GrapeCity.DataVisualization.Options.DateMode.MilliSecond:
                        MillisecondStep millisecondStep = new MillisecondStep();
                        // Milliseconds come from the span's Ticks divided by the constant at index
                        // 15, not from TotalSeconds.
                        double milliseconds = MathHelper.round(new System.Nullable<double>(span.Ticks / EmbeddedArrays.GetDouble(15)));
                        millisecondStep.Step = milliseconds <= EmbeddedArrays.GetDouble(0) ? EmbeddedArrays.GetDouble(1) : milliseconds;
                        generate(new ScaleValueAction(millisecondStep.AddMilliseconds));
                        break;
                }
            }
            // If the list grew past MaxCount, the whole result is rejected as null, so callers
            // never receive a truncated list.
            if (generator.MaxCount.HasValue && generator.Ticks.Count > generator.MaxCount.Value)
                return null;
            return generator.Ticks;
        }

        public IMinMax calculateValueRange(double min, double max)
        {
            return new AxisRange(new System.Nullable<double>(min), new System.Nullable<double>(max));
        }

        public virtual IInterfaceQueryable queryInterface(string name)
        {
            // Returns this instance only for the one looked-up name and null otherwise;
            // TimeAxisScalePolicy falls back to this.
            if (!(name == ResourceStrings.LookupString("", 62931)))
                return null;
            return this;
        }

        /// <summary>
        /// Holds the range, cap and output list for one calculateTicks call; only the advance
        /// delegate differs between date modes.
        /// </summary>
        private sealed class TickGenerator
        {
            public ScriptDate Start;
            public System.Collections.Generic.List<double> Ticks;
            public System.Nullable<double> MaxCount;
            public ScriptDate End;

            internal void GenerateTicks(ScaleValueAction advance)
            {
                ScriptDate current = this.Start;
                // Both ends are inclusive. Each pass records the current timestamp and then
                // advances the date through the callback, which must move it forward for the loop
                // to end.
                while (current <= this.End)
                {
                    double value = current.valueOf();
                    ArrayExtensions.Append<double>(this.Ticks, value);
                    // The check runs after appending, so a capped run stops one tick past
                    // MaxCount, which calculateTicks then treats as overflow.
                    if (this.MaxCount.HasValue && this.Ticks.Count > this.MaxCount.Value)
                        break;
                    advance(current);
                }
            }
        }

        /// <summary>
        /// Each step class holds the Step count set by calculateTicks and, when called, changes the
        /// given date in place by that many of its unit.
        /// </summary>
        private sealed class YearStep
        {
            public double Step;

            internal void AddYears(ScriptDate date)
            {
                date.setFullYear(date.getFullYear() + this.Step);
            }
        }

        private sealed class MonthStep
        {
            public double Step;

            internal void AddMonths(ScriptDate date)
            {
                // A copy is shifted first to see whether a plain month shift lands in the expected
                // month, leaving the real date untouched by the test.
                ScriptDate probe = new ScriptDate(new System.Nullable<double>(date.valueOf()), (System.TimeZoneInfo)null);
                probe.setMonth(date.getMonth() + this.Step);
                // A probe month that differs from the target month, taken modulo the constant at
                // index 84, means the day ran past the end of the target month. In that case, or
                // when the date is already on its month's last day, the result is pinned to a
                // month end.
                if (probe.getMonth() != (date.getMonth() + this.Step) % EmbeddedArrays.GetDouble(84) || ChartDateHelpers._isMonthLastDay(date))
                {
                    // The day is reset before the month shift so that shift cannot run over. The
                    // month is then moved one past the target, and the final setDate call places
                    // the result at the end of the target month.
                    date.setDate(EmbeddedArrays.GetDouble(1));
                    date.setMonth(date.getMonth() + this.Step + EmbeddedArrays.GetDouble(1));
                    date.setDate(EmbeddedArrays.GetDouble(0));
                    return;
                }
                // Otherwise the plain shift is used, since the probe showed it stays in the target
                // month.
                date.setMonth(date.getMonth() + this.Step);
            }
        }

        private sealed class WeekStep
        {
            public double Step;

            internal void AddWeeks(ScriptDate date)
            {
                // Weeks are applied as a day offset of Step times the constant at index 76, the
                // same divisor used to derive the week count.
                date.setDate(date.getDate() + this.Step * EmbeddedArrays.GetDouble(76));
            }
        }

        private sealed class DayStep
        {
            public double Step;

            internal void AddDays(ScriptDate date)
            {
                // The day offset is added to the day of the month, and the date's setter works out
                // the resulting date.
                date.setDate(date.getDate() + this.Step);
            }
        }

        /// <summary>
        /// The hour, minute, second and millisecond steps follow one pattern: they add Step to a
        /// single field through its matching getter and setter.
        /// </summary>
        private sealed class HourStep
        {
            public double Step;

            internal void AddHours(ScriptDate date)
            {
                date.setHours(date.getHours() + this.Step);
            }
        }

        private sealed class MinuteStep
        {
            public double Step;

            internal void AddMinutes(ScriptDate date)
            {
                date.setMinutes(date.getMinutes() + this.Step);
            }
        }

        private sealed class SecondStep
        {
            public double Step;

            internal void AddSeconds(ScriptDate date)
            {
                date.setSeconds(date.getSeconds() + this.Step);
            }
        }

        private sealed class MillisecondStep
        {
            public double Step;

            internal void AddMilliseconds(ScriptDate date)
            {
                date.setMilliseconds(date.getMilliseconds() + this.Step);
            }
        }
    }
}
