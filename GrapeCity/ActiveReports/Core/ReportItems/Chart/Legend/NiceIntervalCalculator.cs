/*
 * Chooses a readable tick interval for a time axis. NiceTimeSpan takes a base unit in seconds from
 * BaseUnit, then climbs through tiers bounded by the hour, day, month and year constants, asking
 * FindStep at each tier for the smallest listed multiple of the current unit that covers the span.
 * Short spans with a sub-second unit are handled in raw ticks, starting from MinimalSpan. TickSpan
 * is an immutable tick count with second and day conversions.
 */
using GrapeCity.DataVisualization.Options;
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class NiceIntervalCalculator
    {
        /// <summary>
        /// Unit lengths in seconds, derived from table values; each constant builds on an earlier
        /// one, which works because static initializers run in textual order.
        /// </summary>
        private static readonly int hourSeconds = EmbeddedArrays.GetInt(129) * EmbeddedArrays.GetInt(129);
        private static readonly int daySeconds = hourSeconds * EmbeddedArrays.GetInt(52);
        private static readonly int monthSeconds = daySeconds * EmbeddedArrays.GetInt(131);
        private static readonly int yearSeconds = daySeconds * EmbeddedArrays.GetInt(132);
        /// <summary>
        /// num holds the current unit in seconds and is one when no interval start is given.
        /// </summary>
        public static TickSpan NiceTimeSpan(TickSpan ts, DateMode? intervalStart)
        {
            double num = 1.0;
            if (intervalStart.HasValue) num = BaseUnit(intervalStart);
            double timeSpan1;
            double timeSpan2;
            double num1;
            // Tick path: the step starts at MinimalSpan's ticks and is multiplied by the table
            // factor until the span is no more than the factor times the step. Then the first
            // candidate that reaches the span is returned, and the loop guarantees that the last
            // candidate does.
            if (num < 1.0 && ts.TotalSeconds < EmbeddedArrays.GetDouble(29))
            {
                timeSpan1 = ts.Ticks;
                timeSpan2 = MinimalSpan(num).Ticks;
                for (; timeSpan1 > EmbeddedArrays.GetDouble(29) * timeSpan2; timeSpan2 *= EmbeddedArrays.GetDouble(29))
                {
                }

                num1 = timeSpan2;
                if (timeSpan1 > num1)
                    num1 *= EmbeddedArrays.GetDouble(24);
                if (timeSpan1 > num1)
                    num1 = EmbeddedArrays.GetDouble(28) * timeSpan2;
                if (timeSpan1 > num1)
                    num1 = EmbeddedArrays.GetDouble(29) * timeSpan2;
                return new TickSpan(num1);
            }

            // Seconds are rounded up, so 0.2 s becomes 1; a span that rounds to zero returns the
            // minimal span for the unit.
            timeSpan1 = MathHelper.ceil(ts.TotalSeconds);
            if (timeSpan1 == 0.0)
                return MinimalSpan(num);
            timeSpan2 = 1.0;
            // Every tier follows one pattern: if the unit is below the tier bound and the span
            // fits under it, FindStep tries multiples of the unit. A miss (0) or a span too large
            // for the tier raises the unit to the bound, so the unit only grows as tiers pass.
            if (num < EmbeddedArrays.GetInt(129))
            {
                if (timeSpan1 < EmbeddedArrays.GetInt(129))
                {
                    // The (int) cast truncates the unit; a unit below one becomes 0, every product
                    // is 0, and for a positive span FindStep returns 0, so the cascade moves on.
                    timeSpan2 = FindStep(new List<double> { 1, EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(28), EmbeddedArrays.GetDouble(29), EmbeddedArrays.GetDouble(89), EmbeddedArrays.GetDouble(82) }, timeSpan1, (int) num);
                    if (timeSpan2 != 0)
                        return TickSpan.fromSeconds(timeSpan2);
                }

                num = EmbeddedArrays.GetInt(129);
            }

            if (num < hourSeconds)
            {
                if (timeSpan1 < hourSeconds)
                {
                    timeSpan2 = FindStep(new List<double> { 1, EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(28), EmbeddedArrays.GetDouble(29), EmbeddedArrays.GetDouble(89), EmbeddedArrays.GetDouble(82) }, timeSpan1, (int) num);
                    if (timeSpan2 != 0)
                        return TickSpan.fromSeconds(timeSpan2);
                }

                num = hourSeconds;
            }

            if (num < daySeconds)
            {
                if (timeSpan1 < daySeconds)
                {
                    timeSpan2 = FindStep(new List<double> { 1, EmbeddedArrays.GetDouble(26), EmbeddedArrays.GetDouble(49), EmbeddedArrays.GetDouble(84) }, timeSpan1, (int) num);
                    if (timeSpan2 != 0)
                        return TickSpan.fromSeconds(timeSpan2);
                }

                num = daySeconds;
            }

            if (num < monthSeconds)
            {
                if (timeSpan1 < monthSeconds)
                {
                    timeSpan2 = FindStep(new List<double> { 1, EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(76), EmbeddedArrays.GetDouble(33) }, timeSpan1, (int) num);
                    if (timeSpan2 != 0)
                        return TickSpan.fromSeconds(timeSpan2);
                }

                num = monthSeconds;
            }

            if (num < yearSeconds)
            {
                if (timeSpan1 < yearSeconds)
                {
                    timeSpan2 = FindStep(new List<double> { 1, EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(26), EmbeddedArrays.GetDouble(32), EmbeddedArrays.GetDouble(49) }, timeSpan1, (int) num);
                    if (timeSpan2 != 0)
                        return TickSpan.fromSeconds(timeSpan2);
                }

                num = yearSeconds;
            }

            // The cap is multiplied in long so the product of the table count and yearSeconds
            // cannot overflow int; spans at or above the cap get the cap itself.
            timeSpan2 = (long) EmbeddedArrays.GetInt(45) * (long) yearSeconds;
            if (timeSpan1 < timeSpan2)
            {
                timeSpan2 = FindStep(new List<double> { 1, EmbeddedArrays.GetDouble(24), EmbeddedArrays.GetDouble(28), EmbeddedArrays.GetDouble(29), EmbeddedArrays.GetDouble(46), EmbeddedArrays.GetDouble(47) }, timeSpan1, (int) num);
                if (timeSpan2 != 0)
                    return TickSpan.fromSeconds(timeSpan2);
                timeSpan2 = (long) EmbeddedArrays.GetInt(45) * (long) yearSeconds;
            }

            return TickSpan.fromSeconds(timeSpan2);
        }

        /// <summary>
        /// Gives one second by default, or when t equals a table value. Above a table threshold, t
        /// is truncated to whole seconds. Otherwise the result is a raw tick count: the table
        /// factor raised to the number of loop passes, which is t plus a table offset, rounded up
        /// when positive.
        /// </summary>
        private static TickSpan MinimalSpan(double t)
        {
            double timeSpan1 = 1.0;
            var niceTimeSpan = TickSpan.fromSeconds(timeSpan1);
            if (t != EmbeddedArrays.GetDouble(31))
            {
                if (t > EmbeddedArrays.GetDouble(25))
                    niceTimeSpan = TickSpan.fromSeconds((int) t);
                else
                {
                    double timeSpan2 = t;
                    double num = 1.0;
                    timeSpan2 += EmbeddedArrays.GetDouble(76);
                    for (; timeSpan2 > 0; timeSpan2 -= 1)
                    {
                        num *= EmbeddedArrays.GetDouble(29);
                    }

                    niceTimeSpan = new TickSpan(num);
                }
            }

            return niceTimeSpan;
        }

        /// <summary>
        /// Maps a date mode to its length in seconds; a null mode, or one outside the cases, keeps
        /// one second.
        /// </summary>
        private static double BaseUnit(DateMode? intervalStart)
        {
            double num = 1.0;
            if (!intervalStart.HasValue)
                return num;
            DateMode dateMode = intervalStart.GetValueOrDefault();
            switch (dateMode)
            {
                case DateMode.MilliSecond:
                    num = EmbeddedArrays.GetInt(130);
                    break;
                case DateMode.Second:
                    num = 1.0;
                    break;
                case DateMode.Minute:
                    num = EmbeddedArrays.GetInt(129);
                    break;
                case DateMode.Hour:
                    num = hourSeconds;
                    break;
                case DateMode.Day:
                    num = daySeconds;
                    break;
                case DateMode.Month:
                    num = monthSeconds;
                    break;
                case DateMode.Year:
                    num = yearSeconds;
                    break;
            }

            return num;
        }

        /// <summary>
        /// Returns the first step times the unit that is at least tick, or 0 when none fits, so an
        /// ascending list yields the smallest fit. For steps 1, 2, 5 with unit 60 and tick 100, 60
        /// fails and 120 is returned. Callers pass seconds here, not ticks.
        /// </summary>
        private static double FindStep(List<double> steps, double tick, double baseTimeTicks)
        {
            for (int index = 0; index < steps.Count; ++index)
            {
                double num = steps[index] * baseTimeTicks;
                if (tick <= num)
                    return num;
            }

            return 0.0;
        }
    }
    /// <summary>
    /// Immutable duration held as a tick count; seconds and days are converted with table factors.
    /// </summary>
    internal class TickSpan
    {
        private readonly double ticks;
        public const double TicksPerSecond = 1e+07;

        public TickSpan(double ticks)
        {
            this.ticks = ticks;
        }

        public double Ticks
        {
            get
            {
                return this.ticks;
            }
        }

        public double TotalSeconds
        {
            get
            {
                return this.ticks / EmbeddedArrays.GetDouble(80);
            }
        }

        public double TotalDays
        {
            get
            {
                return this.ticks / EmbeddedArrays.GetDouble(80) / EmbeddedArrays.GetDouble(106);
            }
        }

        /// <summary>
        /// NiceTimeSpan builds spans both ways: from seconds here, and from raw ticks through the
        /// constructor on its sub-second path.
        /// </summary>
        public static TickSpan fromSeconds(double s)
        {
            return new TickSpan(s * EmbeddedArrays.GetDouble(80));
        }

        public static TickSpan fromDays(double d)
        {
            return new TickSpan(d * EmbeddedArrays.GetDouble(80) * EmbeddedArrays.GetDouble(87) * EmbeddedArrays.GetDouble(43) * EmbeddedArrays.GetDouble(43));
        }
    }
}
