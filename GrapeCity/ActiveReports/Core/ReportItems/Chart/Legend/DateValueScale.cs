/*
 * Turns raw numeric axis values into date-aligned bounds, units and tick lists for a chart value
 * scale, delegating the heavy lifting to an injected IDateScaleCalculator. The public setters for
 * base, major and minor date modes and for the tick number call MarkDirty only when the value
 * really changes. Recalculate settles the actual date mode first, then the major unit and mode,
 * then the minor unit and mode from the major ones, and finally the ticks and the value range.
 * Reads through _getActualValue and _getBaseValue call _refresh first, so they see the current
 * actual date mode.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
using GrapeCity.DataVisualization.Options;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal partial class DateValueScale : AxisBase, IDateScale, IScale2
  {
    public override ValueScaleType ScaleType
    {
      get
      {
        return (ValueScaleType)EmbeddedArrays.GetInt(14);
      }
    }

    private DateMode? baseDateMode;

    public DateMode? _getBaseDateMode()
    {
      return baseDateMode;
    }

    public void _setBaseDateMode(DateMode? value)
    {
      DateMode? previous = baseDateMode;
      DateMode? next = value;
      // The check counts null and a set value as different even when GetValueOrDefault matches, so
      // moving between null and the enum's default value still raises the change.
      if (!(previous.GetValueOrDefault() == next.GetValueOrDefault() & previous.HasValue == next.HasValue))
      {
        baseDateMode = value;
        OnBaseDateModeChanged();
      }
    }

    private DateMode? majorDateMode;

    public DateMode? _getMajorDateMode()
    {
      return majorDateMode;
    }

    public void _setMajorDateMode(DateMode? value)
    {
      DateMode? previous = majorDateMode;
      DateMode? next = value;
      if (!(previous.GetValueOrDefault() == next.GetValueOrDefault() & previous.HasValue == next.HasValue))
      {
        majorDateMode = value;
        OnMajorDateModeChanged();
      }
    }

    private DateMode? minorDateMode;

    public DateMode? _getMinorDateMode()
    {
      return minorDateMode;
    }

    public void _setMinorDateMode(DateMode? value)
    {
      DateMode? previous = minorDateMode;
      DateMode? next = value;
      if (!(previous.GetValueOrDefault() == next.GetValueOrDefault() & previous.HasValue == next.HasValue))
      {
        minorDateMode = value;
        OnMinorDateModeChanged();
      }
    }

    /// <summary>
    /// Used for min/max snapping, origin adjustment, value range and tick generation, so every
    /// bound and tick list passes through it.
    /// </summary>
    protected readonly IDateScaleCalculator tickCalculator;

    public DateValueScale(IDateScaleCalculator calculator, ITickBuilder tickBuilder)
    : base(tickBuilder)
    {
      tickCalculator = calculator;
      // The same constant also caps the tick count and splits spans in ComputeNiceUnit.
      tickNumber = EmbeddedArrays.GetDouble(84);
    }

    protected void OnBaseDateModeChanged()
    {
      MarkDirty();
    }

    protected void OnMajorDateModeChanged()
    {
      MarkDirty();
    }

    protected void OnMinorDateModeChanged()
    {
      MarkDirty();
    }

    private double? tickNumber;

    public override double? _getTickNumber()
    {
      return tickNumber;
    }

    public override void _setTickNumber(double? value)
    {
      double? previous = tickNumber;
      double? next = value;
      // Assigning the current value again is a no-op, even when that value would fail the check
      // below.
      if (!(previous.GetValueOrDefault() == next.GetValueOrDefault() & previous.HasValue == next.HasValue))
      {
        if (value.HasValue)
        {
          if (!(value <= 0.0))
          {
            tickNumber = value;
            MarkDirty();
            return;
          }
        }

        // Reached for null and for any value at or below zero; the rejected value goes into the
        // error arguments.
        throw new ErrorMessageException((ErrorCode)EmbeddedArrays.GetInt(23), new object[] { value });
      }
    }

    private DateMode? actualDateMode;

    protected DateMode? GetActualDateMode()
    {
      return actualDateMode;
    }

    protected void SetActualDateMode(DateMode? value)
    {
      DateMode? previous = actualDateMode;
      DateMode? next = value;
      // Unlike the public date-mode setters, this one does not call MarkDirty, because Recalculate
      // itself writes it.
      if (!(previous.GetValueOrDefault() == next.GetValueOrDefault() & previous.HasValue == next.HasValue))
      {
        actualDateMode = value;
        return;
      }
    }

    public override double _getActualValue(double value)
    {
      _refresh();
      return ConvertToDateValue(value, GetActualDateMode());
    }

    public double _getBaseValue()
    {
      _refresh();
      return ToMilliseconds(1.0, GetActualDateMode());
    }

    protected double ConvertToDateValue(double value, DateMode? dateMode)
    {
      // Each case below rebuilds the date from only its leading fields, so finer fields fall back
      // to their start values and the result is the start of the unit that holds the value.
      var date = new ScriptDate(new double?(value), (TimeZoneInfo)null);
      if (!(dateMode == null))
      {
        switch (dateMode.GetValueOrDefault())
        {
          case DateMode.Year:
            return new ScriptDate(date.getFullYear(), 0.0, 1.0, (TimeZoneInfo)null).valueOf();
          case DateMode.Month:
            return new ScriptDate(date.getFullYear(), date.getMonth(), 1.0, (TimeZoneInfo)null).valueOf();
          case DateMode.Week:
          // Week truncates exactly like Day: to the start of the day, not of the week.
          case DateMode.Day:
            return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), (TimeZoneInfo)null).valueOf();
          case DateMode.Hour:
            return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), date.getHours(), (TimeZoneInfo)null).valueOf();
          case DateMode.Minute:
            return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), date.getHours(), date.getMinutes(), (TimeZoneInfo)null).valueOf();
          case DateMode.Second:
            return new ScriptDate(date.getFullYear(), date.getMonth(), date.getDate(), date.getHours(), date.getMinutes(), date.getSeconds(), (TimeZoneInfo)null).valueOf();
          case DateMode.MilliSecond:
            return value;
        }
      }

      return value;
    }

    protected override void ComputeDomainBounds()
    {
      // The base bounds must exist before the calculator widens them and they are snapped to the
      // actual date mode.
      base.ComputeDomainBounds();
      CalculateMinMax();
    }

    protected virtual void CalculateMinMax()
    {
      IMinMax minMax = tickCalculator.calculateMinMax(LowerBound, UpperBound);
      LowerBound = ConvertToDateValue(minMax.Minimum.Value, GetActualDateMode());
      UpperBound = ConvertToDateValue(minMax.Maximum.Value, GetActualDateMode());
    }

    protected override void RefreshAxisLayout()
    {
      // Bounds set here come straight from the calculator and are not snapped again to the date
      // mode.
      IMinMax minMax = tickCalculator.adjustMinMaxByOrigin(LowerBound,
        UpperBound, _getOrigin());
      LowerBound = minMax.Minimum.Value;
      UpperBound = minMax.Maximum.Value;
    }

    protected void CalculateValueRange()
    {
      ValueRange = tickCalculator.calculateValueRange(
        ComputeNiceMinimum(), ComputeNiceMaximum());
    }

    protected override void Recalculate()
    {
      DateMode? baseDateMode = _getBaseDateMode();
      // With no base date mode set, a fixed default mode becomes the actual mode; it must be set
      // before base.Recalculate and the unit work below, which all read it.
      SetActualDateMode(baseDateMode == null ? (DateMode)EmbeddedArrays.GetInt(19) : _getBaseDateMode());
      base.Recalculate();
      var majorDateMode = _getMajorDateMode();
      if (!NumberUtil.isNaN(_getMajorUnit()))
      {
        majorDateMode = majorDateMode ?? GetActualDateMode();
        // Lifted comparison on the enum order; it is false when either side is null.
        if (majorDateMode < GetActualDateMode())
        {
          majorDateMode = GetActualDateMode();
          // A requested major mode that orders before the actual mode is replaced by the actual
          // mode, and the explicit major unit is dropped for a computed one.
          _setActualMajorUnit(ComputeNiceUnit(LowerBound, UpperBound, majorDateMode));
        }
        else
        {
          // The requested unit is rounded to a whole count of the mode, so 2.4 with Month becomes
          // ToMilliseconds(2, Month).
          _setActualMajorUnit(ToMilliseconds(MathHelper.round(_getMajorUnit()), majorDateMode));
        }
      }
      else
      {
        List<object> list;
        double? value;
        if (majorDateMode == null)
        {
          list = ComputeMajorUnit(LowerBound, UpperBound);
          // ComputeMajorUnit packs its result as [unit, mode], so the casts depend on that order.
          value = (double?)list[0];
          _setActualMajorUnit((double)value);
          majorDateMode = (DateMode?)list[1];
        }
        else if (!(majorDateMode < GetActualDateMode()))
        {
          _setActualMajorUnit(ComputeNiceUnit(LowerBound, UpperBound, majorDateMode));
        }
        else
        {
          majorDateMode = GetActualDateMode();
          // Too fine a requested mode with no explicit unit falls back to exactly one unit of the
          // actual mode.
          _setActualMajorUnit(ToMilliseconds(1.0, majorDateMode));
        }
      }

      var minorDateMode = _getMinorDateMode();
      if (!NumberUtil.isNaN(_getMinorUnit()))
      {
        minorDateMode = minorDateMode ?? GetActualDateMode();
        _setActualMinorUnit(ToMilliseconds(MathHelper.round(_getMinorUnit()), minorDateMode));
      }
      else
      {
        // The minor unit is derived from the final major unit and mode, so the major branch above
        // must run first.
        var list = ComputeMinorUnit(_getActualMajorUnit(), majorDateMode);
        var value = (double?)list[0];
        _setActualMinorUnit((double)value);
        minorDateMode = (DateMode?)list[1];
      }

      // The calculator may return null here, in which case the major unit is recomputed
      // automatically and the ticks rebuilt without a count limit.
      var majorTicks = CalculateTicks(LowerBound, UpperBound, _getActualMajorUnit(), majorDateMode, EmbeddedArrays.GetDouble(15));
      if (majorTicks == null)
      {
        var list = ComputeMajorUnit(LowerBound, UpperBound);
        majorDateMode = (DateMode?)list[1];
        var value = (double?)list[0];
        _setActualMajorUnit((double)value);
        majorTicks = CalculateTicks(LowerBound, UpperBound, _getActualMajorUnit(), majorDateMode);
      }

      // Major ticks are replaced only when the sequence differs, while minor ticks below are
      // always assigned.
      if (!ChartGeometryHelper.AreSequencesEqual(majorTicks, _getMajorTicks()))
      {
        _setMajorTicks(majorTicks);
      }

      var minorTicks = CalculateTicks(LowerBound, UpperBound, _getActualMinorUnit(), minorDateMode, EmbeddedArrays.GetDouble(85));
      if (minorTicks == null)
      {
        var list = ComputeMinorUnit(_getActualMajorUnit(), majorDateMode);
        var value = (double?)list[0];
        _setActualMinorUnit((double)value);
        minorDateMode = (DateMode?)list[1];
        minorTicks = CalculateTicks(LowerBound, UpperBound, _getActualMinorUnit(), minorDateMode);
      }

      _setMinorTicks(minorTicks);
      // Uses the final bounds, so it has to come after all tick work.
      CalculateValueRange();
    }

    private List<object> ComputeMajorUnit(double min, double max)
    {
      DateMode? dateMode = null;
      double unit;
      DateMode? baseDateMode = _getBaseDateMode();
      if (baseDateMode != null)
      {
        dateMode = _getBaseDateMode();
        unit = ComputeNiceUnit(min, max, dateMode);
      }
      else
      {
        unit = ComputeNiceUnit(min, max);
        // DetectDateMode picks the mode from the computed unit and the lower bound; a result
        // ordering before the actual mode is raised to it with a one-unit step.
        dateMode = DetectDateMode(unit, min);
        if (dateMode < GetActualDateMode())
        {
          dateMode = GetActualDateMode();
          unit = ToMilliseconds(1.0, dateMode);
        }
      }

      return new List<object> { unit, dateMode };
    }

    private List<object> ComputeMinorUnit(double majorUnit, DateMode? majorDateMode)
    {
      var dateMode = majorDateMode;
      // For a null mode this is 1, so the count becomes the raw major unit.
      double unit = ToMilliseconds(1.0, dateMode);
      double count = majorUnit / unit;
      double minorUnit;
      // When the major unit is a whole number of mode units divisible by the constant divisor, the
      // minor unit stays a whole number of those units; otherwise the major unit is simply split
      // by that divisor.
      if (HashHelper._isInteger(count) && count % EmbeddedArrays.GetDouble(24) == 0.0)
      {
        minorUnit = ToMilliseconds(count / EmbeddedArrays.GetDouble(24), dateMode);
      }
      else
      {
        minorUnit = majorUnit / EmbeddedArrays.GetDouble(24);
      }

      return new List<object>
      {
        minorUnit,
        dateMode
      };
    }

    private double ComputeNiceUnit(double min, double max, DateMode? dateMode = null)
    {
      double unit;
      if (dateMode != null)
      {
        // The range is scaled into a TickSpan, and its Ticks divided by a further constant and by
        // one mode unit gives how many mode units the range covers.
        var span = new TickSpan(EmbeddedArrays.GetDouble(61) * (max - min) * EmbeddedArrays.GetDouble(80));
        unit = ToMilliseconds(1.0, dateMode);
        var count = span.Ticks / EmbeddedArrays.GetDouble(73) / unit;
        if (count > EmbeddedArrays.GetDouble(84))
        {
          // Above the tick cap, the units are spread so that at most the cap number of steps
          // remain, rounding the step up to whole mode units.
          return ToMilliseconds(MathHelper.ceil(count / EmbeddedArrays.GetDouble(84)), dateMode);
        }

        return unit;
      }

      double? tickCount = _getTickNumber();
      // Reads .Value directly, relying on the setter never storing null or values at or below
      // zero.
      double ticks = tickCount.Value;
      // The configured tick number is capped by the same constant that sets its default.
      if (ticks > EmbeddedArrays.GetDouble(84))
      {
        ticks = EmbeddedArrays.GetDouble(84);
      }

      // TotalSeconds is scaled by the same factor that ToMilliseconds applies for Second, so both
      // branches return the same unit.
      return NiceIntervalCalculator.NiceTimeSpan(new TickSpan(EmbeddedArrays.GetDouble(61) * (max - min) / ticks * EmbeddedArrays.GetDouble(80)), _getMajorDateMode()).TotalSeconds * EmbeddedArrays.GetDouble(15);
    }

    private double ToMilliseconds(double value, DateMode? dateMode)
    {
      // Each case multiplies by a chain of constants that ends in the Second factor; MilliSecond
      // and a null mode return the value unchanged.
      if (!(dateMode == null))
      {
        switch (dateMode.GetValueOrDefault())
        {
          case DateMode.Year:
            return value * EmbeddedArrays.GetDouble(81) * EmbeddedArrays.GetDouble(87) * EmbeddedArrays.GetDouble(83) * EmbeddedArrays.GetDouble(15);
          case DateMode.Month:
            return value * EmbeddedArrays.GetDouble(82) * EmbeddedArrays.GetDouble(87) * EmbeddedArrays.GetDouble(83) * EmbeddedArrays.GetDouble(15);
          case DateMode.Week:
            return value * EmbeddedArrays.GetDouble(76) * EmbeddedArrays.GetDouble(87) * EmbeddedArrays.GetDouble(83) * EmbeddedArrays.GetDouble(15);
          case DateMode.Day:
            return value * EmbeddedArrays.GetDouble(87) * EmbeddedArrays.GetDouble(83) * EmbeddedArrays.GetDouble(15);
          case DateMode.Hour:
            return value * EmbeddedArrays.GetDouble(83) * EmbeddedArrays.GetDouble(15);
          case DateMode.Minute:
            return value * EmbeddedArrays.GetDouble(43) * EmbeddedArrays.GetDouble(15);
          case DateMode.Second:
            return value * EmbeddedArrays.GetDouble(15);
          case DateMode.MilliSecond:
            return value;
        }
      }

      return value;
    }

    private List<double> CalculateTicks(double min, double max, double unit, DateMode? dateMode, double? maxCount = null)
    {
      // A null maxCount lets the calculator produce ticks without a count limit, as the fallback
      // calls in Recalculate rely on.
      return tickCalculator.calculateTicks(min, max, unit, dateMode, maxCount);
    }
  }
}
