/*
 * Resolves bare identifiers from report expressions to built-in values. GetConst maps a constant's
 * name to a fixed Variant, and GetProperty maps a property's name to a parameterless delegate that
 * produces its value. Both methods upper-case the name with invariant culture and match it against
 * a fixed set of spellings, each bare or with one listed qualifier. Neither keeps state, and
 * callers can use them in any order.
 */
using System;

using GrapeCity.Enterprise.Data.Expressions;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using GrapeCity.Enterprise.Data.Expressions.Core;
using GrapeCity.Enterprise.Data.Expressions.Core.Internals;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
  internal static partial class BuiltInFunctions
  {
    /// <summary>
    /// Returns the constant matching the name, case-insensitively, or Variant.Null if no listed
    /// spelling matches, so an unknown name gives a null value rather than an error.
    /// </summary>
    public static Variant GetConst(string name)
    {
      // Invariant upper-casing makes "Math.Pi", "math.pi" and "PI" all become a listed label under
      // any current culture, and lets each case label be written once in capitals. A null name
      // throws here before any lookup.
      switch (name.ToUpperInvariant())
      {
        // Only the qualifiers listed in each group are accepted. "System.Math.PI" matches, but a
        // longer path such as "Global.System.Math.PI" falls to the default case.
        case "SYSTEM.MATH.PI":
        case "MATH.PI":
        case "PI":
          return MathFunctions.PI;
        case "SYSTEM.MATH.E":
        case "MATH.E":
        case "E":
          return MathFunctions.EulerNumber;
        // VB constants accept either the bare name or the "Constants." prefix. For example,
        // "Constants.vbCrLf" upper-cases to "CONSTANTS.VBCRLF" and returns VbConstants.vbCrLf.
        case "CONSTANTS.VBBACK":
        case "VBBACK":
          return VbConstants.vbBack;
        case "CONSTANTS.VBCR":
        case "VBCR":
          return VbConstants.vbCr;
        case "CONSTANTS.VBCRLF":
        case "VBCRLF":
          return VbConstants.vbCrLf;
        case "CONSTANTS.VBBINARYCOMPARE":
        case "VBBINARYCOMPARE":
          return VbConstants.vbBinaryCompare;
        case "CONSTANTS.VBFALSE":
        case "VBFALSE":
          return VbConstants.vbFalse;
        case "CONSTANTS.VBFIRSTJAN1":
        case "VBFIRSTJAN1":
          return VbConstants.vbFirstJan1;
        case "CONSTANTS.VBFIRSTFOURDAYS":
        case "VBFIRSTFOURDAYS":
          return VbConstants.vbFirstFourDays;
        case "CONSTANTS.VBFIRSTFULLWEEK":
        case "VBFIRSTFULLWEEK":
          return VbConstants.vbFirstFullWeek;
        case "CONSTANTS.VBFRIDAY":
        case "VBFRIDAY":
          return VbConstants.vbFriday;
        case "CONSTANTS.VBFORMFEED":
        case "VBFORMFEED":
          return VbConstants.vbFormFeed;
        case "CONSTANTS.VBGENERALDATE":
        case "VBGENERALDATE":
          return VbConstants.vbGeneralDate;
        case "CONSTANTS.VBHIRAGANA":
        case "VBHIRAGANA":
          return VbConstants.vbHiragana;
        case "CONSTANTS.VBKATAKANA":
        case "VBKATAKANA":
          return VbConstants.vbKatakana;
        case "CONSTANTS.VBLF":
        case "VBLF":
          return VbConstants.vbLf;
        case "CONSTANTS.VBLINGUISTICCASING":
        case "VBLINGUISTICCASING":
          return VbConstants.vbLinguisticCasing;
        case "CONSTANTS.VBLONGDATE":
        case "VBLONGDATE":
          return VbConstants.vbLongDate;
        case "CONSTANTS.VBLONGTIME":
        case "VBLONGTIME":
          return VbConstants.vbLongTime;
        case "CONSTANTS.VBLOWERCASE":
        case "VBLOWERCASE":
          return VbConstants.vbLowerCase;
        case "CONSTANTS.VBMONDAY":
        case "VBMONDAY":
          return VbConstants.vbMonday;
        case "CONSTANTS.VBNARROW":
        case "VBNARROW":
          return VbConstants.vbNarrow;
        case "CONSTANTS.VBNEWLINE":
        case "VBNEWLINE":
          return VbConstants.vbNewLine;
        case "CONSTANTS.VBNULLCHAR":
        case "VBNULLCHAR":
          return VbConstants.vbNullChar;
        case "CONSTANTS.VBNULLSTRING":
        case "VBNULLSTRING":
          return VbConstants.vbNullString;
        case "CONSTANTS.VBOBJECTERROR":
        case "VBOBJECTERROR":
          return VbConstants.vbObjectError;
        case "CONSTANTS.VBPROPERCASE":
        case "VBPROPERCASE":
          return VbConstants.vbProperCase;
        case "CONSTANTS.VBSATURDAY":
        case "VBSATURDAY":
          return VbConstants.vbSaturday;
        case "CONSTANTS.VBSHORTDATE":
        case "VBSHORTDATE":
          return VbConstants.vbShortDate;
        case "CONSTANTS.VBSHORTTIME":
        case "VBSHORTTIME":
          return VbConstants.vbShortTime;
        case "CONSTANTS.VBSIMPLIFIEDCHINESE":
        case "VBSIMPLIFIEDCHINESE":
          return VbConstants.vbSimplifiedChinese;
        case "CONSTANTS.VBSUNDAY":
        case "VBSUNDAY":
          return VbConstants.vbSunday;
        case "CONSTANTS.VBTAB":
        case "VBTAB":
          return VbConstants.vbTab;
        case "CONSTANTS.VBTEXTCOMPARE":
        case "VBTEXTCOMPARE":
          return VbConstants.vbTextCompare;
        case "CONSTANTS.VBTHURSDAY":
        case "VBTHURSDAY":
          return VbConstants.vbThursday;
        case "CONSTANTS.VBTUESDAY":
        case "VBTUESDAY":
          return VbConstants.vbTuesday;
        case "CONSTANTS.VBTRADITIONALCHINESE":
        case "VBTRADITIONALCHINESE":
          return VbConstants.vbTraditionalChinese;
        case "CONSTANTS.VBTRUE":
        case "VBTRUE":
          return VbConstants.vbTrue;
        case "CONSTANTS.VBUPPERCASE":
        case "VBUPPERCASE":
          return VbConstants.vbUpperCase;
        case "CONSTANTS.VBUSEDEFAULT":
        case "VBUSEDEFAULT":
          return VbConstants.vbUseDefault;
        case "CONSTANTS.VBUSESYSTEM":
        case "VBUSESYSTEM":
          return VbConstants.vbUseSystem;
        case "CONSTANTS.VBUSESYSTEMDAYOFWEEK":
        case "VBUSESYSTEMDAYOFWEEK":
          return VbConstants.vbUseSystemDayOfWeek;
        case "CONSTANTS.VBVERTICALTAB":
        case "VBVERTICALTAB":
          return VbConstants.vbVerticalTab;
        case "CONSTANTS.VBWEDNESDAY":
        case "VBWEDNESDAY":
          return VbConstants.vbWednesday;
        case "CONSTANTS.VBWIDE":
        case "VBWIDE":
          return VbConstants.vbWide;
        // An unrecognised name ends up here, so spellings that differ from the listed ones, such
        // as extra qualifiers, return Variant.Null.
        default:
          return Variant.Null;
      }
    }

    /// <summary>
    /// Unlike GetConst, returns a delegate rather than a value, and returns null when the name is
    /// unknown. The caller must check for null before invoking it. The value is produced only when
    /// the delegate is invoked, not during this lookup.
    /// </summary>
    public static Func<Variant> GetProperty(string name)
    {
      // Uses the same invariant upper-casing as GetConst, so a null name throws here too.
      switch (name.ToUpperInvariant())
      {
        case "DATEANDTIME.DATESTRING":
        case "DATESTRING":
          return DateFunctions.DateString;
        // "Now" has the widest set of accepted qualifiers: "DateAndTime.", "DateTime." and
        // "System.DateTime." all lead to the same delegate.
        case "DATEANDTIME.NOW":
        case "DATETIME.NOW":
        case "NOW":
        case "SYSTEM.DATETIME.NOW":
          return DateFunctions.Now;
        case "DATEANDTIME.TIMEOFDAY":
        case "TIMEOFDAY":
          return DateFunctions.TimeOfDay;
        case "DATEANDTIME.TIMESTRING":
        case "TIMESTRING":
          return DateFunctions.TimeString;
        case "DATEANDTIME.TODAY":
        case "TODAY":
          return DateFunctions.Today;
        case "DATEANDTIME.TIMER":
        case "TIMER":
          return DateFunctions.Timer;
        // Rnd is returned as a delegate like the date properties, so each invocation is a fresh
        // call rather than a value fixed at lookup.
        case "VBMATH.RND":
        case "RND":
          return RandomFunctions.Rnd;
        // A null return means no property has this name, whereas GetConst returns Variant.Null for
        // an unknown constant.
        default:
          return null;
      }
    }
  }
}
