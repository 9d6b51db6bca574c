/*
 * Resolves a built-in function name to a delegate that takes an array of Variant arguments, and
 * also holds an array search function and a table of named Variant constants. The lookup ignores
 * case and accepts a bare name or a name with a prefix such as STRINGS., INTERACTION.,
 * DATEANDTIME., CONVERT., MATH. or SYSTEM.; when nothing matches it returns null. It branches on
 * the upper-cased name's length, then on one character position where all candidate names of that
 * length differ, and only then confirms with a full string comparison. ArrayFunctions.IndexOf is
 * one of the targets the lookup can return. VbConstants is filled once by its static constructor,
 * and the lookup never reads it.
 */
using GrapeCity.Enterprise.Data;
using GrapeCity.Enterprise.Data.Expressions.Evaluation;
using System;

namespace GrapeCity.ActiveReports.Core.Data.DataEngine.Functions
{
  internal static partial class BuiltInFunctions
  {
    /// <summary>
    /// Returns a delegate for a function that takes a variable number of Variant arguments, or null
    /// if the name is not one of the recognised spellings. Each successful call creates a new
    /// delegate instance. Callers must check for null before invoking the result.
    /// </summary>
    public static Func<Variant[], Variant> FindMultipleArgumentsFunction(string fn)
    {
      Func<Variant[], Variant> variantFuncVariants;
      // Upper-casing with the invariant culture makes the match case-insensitive and independent
      // of the current locale. For example, "Strings.InStr" and "strings.instr" both become
      // "STRINGS.INSTR" and resolve to the same delegate.
      string str = fn.ToUpperInvariant();
      if (str != null)
      {
        int length = str.Length;
        // The length is a cheap first filter. Any name whose length has no case below, such as 4,
        // 24 or 26, skips every comparison and falls through to the null result.
        switch (length)
        {
          case 3:
            {
              // Within a length group, one character is enough to pick at most one candidate. The
              // final equality test is still required, because an unknown name of the same length
              // can share that character.
              switch (str[0])
              {
                case 'I':
                  {
                    // A name that passes the first-character test but is not exactly "IIF", such
                    // as "ISX", breaks out and ends in the null result. It is not compared with
                    // any other name.
                    if (str == "IIF")
                    {
                      // IIF and its qualified form INTERACTION.IIF resolve to the same target, so
                      // argument handling is shared between the two spellings.
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.IIf);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'M':
                  {
                    if (str == "MID")
                    {
                      // MID and STRINGS.MID both point at StringFunctions.Mid. A change to one
                      // spelling's target should be mirrored in the other case so the aliases stay
                      // in step.
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Mid);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 5:
            {
              // The five-letter names INSTR, ROUND and SPLIT all start with different letters, so
              // the first character picks the only possible candidate.
              switch (str[0])
              {
                case 'I':
                  {
                    if (str == "INSTR")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.InStr);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'R':
                  {
                    if (str == "ROUND")
                    {
                      // ROUND shares its target with MATH.ROUND and SYSTEM.MATH.ROUND, which
                      // appear in the length 10 and 17 groups.
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.MathFunctions.Round);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "SPLIT")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Split);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 6:
            {
              // CHOOSE, FILTER and SWITCH differ in their first letter. FILTER is routed to
              // StringFunctions, while CHOOSE and SWITCH go to InteractionFunctions.
              switch (str[0])
              {
                case 'C':
                  {
                    if (str == "CHOOSE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.Choose);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'F':
                  {
                    if (str == "FILTER")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Filter);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "SWITCH")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.Switch);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 7:
            {
              // Index 5 is used because several seven-letter names share a first letter, such as
              // STRCOMP, STRCONV and STRLIKE. At index 5 all six differ: REPLACE has C, DATEADD
              // has D, STRCOMP has M, STRCONV has N, INDEXOF has O and STRLIKE has K.
              switch (str[5])
              {
                case 'C':
                  {
                    if (str == "REPLACE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Replace);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'D':
                  {
                    if (str == "DATEADD")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DateAdd);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'M':
                  {
                    if (str == "STRCOMP")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.StrComp);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'N':
                  {
                    if (str == "STRCONV")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.StrConv);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'O':
                  {
                    // The bare INDEXOF spelling reaches the same ArrayFunctions.IndexOf that
                    // ARRAY.INDEXOF reaches in the length 13 group.
                    if (str == "INDEXOF")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ArrayFunctions.IndexOf);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'K':
                  {
                    if (str == "STRLIKE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.StrLike);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 8:
            {
              // Index 4 separates the eight-letter names. DATEDIFF has D there, DATEPART has P and
              // INSTRREV has R, while DATEDIFF and DATEPART agree on their first four letters.
              switch (str[4])
              {
                case 'D':
                  {
                    if (str == "DATEDIFF")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DateDiff);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'P':
                  {
                    if (str == "DATEPART")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DatePart);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'R':
                  {
                    if (str == "INSTRREV")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.InStrRev);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 9:
            {
              // PARTITION is the only nine-letter name, so no character test is needed before the
              // full comparison.
              if (str == "PARTITION")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.Partition);
                return variantFuncVariants;
              }
              break;
            }
          case 10:
            {
              // The ten-letter names start with C, D, M and T, so the first character is enough to
              // tell them apart.
              switch (str[0])
              {
                case 'C':
                  {
                    if (str == "CHANGETYPE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ChangeType);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'D':
                  {
                    if (str == "DATESERIAL")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DateSerial);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'M':
                  {
                    // The dot is part of the compared text. The whole qualified name is matched as
                    // one string and is not split into a namespace and a member.
                    if (str == "MATH.ROUND")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.MathFunctions.Round);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'T':
                  {
                    if (str == "TIMESERIAL")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.TimeSerial);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 11:
            {
              // STRINGS.MID and WEEKDAYNAME differ at index 0. STRINGS.MID resolves to the same
              // Mid target as the three-letter MID.
              switch (str[0])
              {
                case 'S':
                  {
                    if (str == "STRINGS.MID")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Mid);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'W':
                  {
                    if (str == "WEEKDAYNAME")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.WeekdayName);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 12:
            {
              // FORMATNUMBER is the only twelve-letter name, so it is compared directly.
              // STRINGS.FORMATNUMBER reaches the same target in the length 20 group.
              if (str == "FORMATNUMBER")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.FormatNumber);
                return variantFuncVariants;
              }
              break;
            }
          case 13:
            {
              // Index 8 is the first letter after the "STRINGS." prefix, and it also separates the
              // non-prefixed names. ARRAY.INDEXOF has D there, STRINGS.INSTR has I, FORMATPERCENT
              // has R and STRINGS.SPLIT has S.
              switch (str[8])
              {
                case 'D':
                  {
                    if (str == "ARRAY.INDEXOF")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ArrayFunctions.IndexOf);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'I':
                  {
                    if (str == "STRINGS.INSTR")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.InStr);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'R':
                  {
                    if (str == "FORMATPERCENT")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.FormatPercent);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "STRINGS.SPLIT")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Split);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 14:
            {
              // The fourteen-letter names start with F, S and T, which tells FORMATCURRENCY,
              // STRINGS.FILTER and TOBASE64STRING apart.
              switch (str[0])
              {
                case 'F':
                  {
                    if (str == "FORMATCURRENCY")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.FormatCurrency);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "STRINGS.FILTER")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Filter);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'T':
                  {
                    if (str == "TOBASE64STRING")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ToBase64String);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 15:
            {
              // Index 13 is where the fifteen-letter names first all differ. STRINGS.REPLACE has
              // C, INTERACTION.IIF has I, STRINGS.STRLIKE has K, STRINGS.STRCOMP has M and
              // STRINGS.STRCONV has N. Three of these share the "STRINGS.STR" prefix up to index
              // 10.
              switch (str[13])
              {
                case 'C':
                  {
                    if (str == "STRINGS.REPLACE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.Replace);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'I':
                  {
                    if (str == "INTERACTION.IIF")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.IIf);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'K':
                  {
                    if (str == "STRINGS.STRLIKE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.StrLike);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'M':
                  {
                    if (str == "STRINGS.STRCOMP")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.StrComp);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'N':
                  {
                    if (str == "STRINGS.STRCONV")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.StrConv);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 16:
            {
              // STRINGS.INSTRREV is the only sixteen-letter name and maps to the same InStrRev
              // target as INSTRREV.
              if (str == "STRINGS.INSTRREV")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.InStrRev);
                return variantFuncVariants;
              }
              break;
            }
          case 17:
            {
              // SYSTEM.MATH.ROUND and TOBASE64CHARARRAY share a length of 17 but start with
              // different letters.
              switch (str[0])
              {
                case 'S':
                  {
                    if (str == "SYSTEM.MATH.ROUND")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.MathFunctions.Round);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'T':
                  {
                    if (str == "TOBASE64CHARARRAY")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ToBase64CharArray);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 18:
            {
              // Index 12 is the first letter after an eleven-letter prefix plus the dot. It gives
              // C for INTERACTION.CHOOSE and S for INTERACTION.SWITCH. For CONVERT.CHANGETYPE,
              // whose prefix is shorter, the same index holds G.
              switch (str[12])
              {
                case 'C':
                  {
                    if (str == "INTERACTION.CHOOSE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.Choose);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'G':
                  {
                    if (str == "CONVERT.CHANGETYPE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ChangeType);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "INTERACTION.SWITCH")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.Switch);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 19:
            {
              // DATEANDTIME.DATEADD and FROMBASE64CHARARRAY differ in their first letter. The
              // latter maps to ConversionFunctions2.FromBase64CharArray, as do its CONVERT. and
              // SYSTEM.CONVERT. forms.
              switch (str[0])
              {
                case 'D':
                  {
                    if (str == "DATEANDTIME.DATEADD")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DateAdd);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'F':
                  {
                    if (str == "FROMBASE64CHARARRAY")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.FromBase64CharArray);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 20:
            {
              // Index 16 separates the twenty-letter names. DATEANDTIME.DATEDIFF has D,
              // STRINGS.FORMATNUMBER has M and DATEANDTIME.DATEPART has P. The two DATEANDTIME
              // names agree up to index 15.
              switch (str[16])
              {
                case 'D':
                  {
                    if (str == "DATEANDTIME.DATEDIFF")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DateDiff);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'M':
                  {
                    if (str == "STRINGS.FORMATNUMBER")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.FormatNumber);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'P':
                  {
                    if (str == "DATEANDTIME.DATEPART")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DatePart);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 21:
            {
              // INTERACTION.PARTITION and STRINGS.FORMATPERCENT differ at index 0.
              switch (str[0])
              {
                case 'I':
                  {
                    if (str == "INTERACTION.PARTITION")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.InteractionFunctions.Partition);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "STRINGS.FORMATPERCENT")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.FormatPercent);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 22:
            {
              // At index 12, STRINGS.FORMATCURRENCY has A, DATEANDTIME.DATESERIAL has D,
              // CONVERT.TOBASE64STRING has S and DATEANDTIME.TIMESERIAL has T. This lets one test
              // pick among four twenty-two-letter names.
              switch (str[12])
              {
                case 'A':
                  {
                    if (str == "STRINGS.FORMATCURRENCY")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.StringFunctions.FormatCurrency);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'D':
                  {
                    if (str == "DATEANDTIME.DATESERIAL")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.DateSerial);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "CONVERT.TOBASE64STRING")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ToBase64String);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'T':
                  {
                    if (str == "DATEANDTIME.TIMESERIAL")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.TimeSerial);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 23:
            {
              // DATEANDTIME.WEEKDAYNAME is the only twenty-three-letter name.
              if (str == "DATEANDTIME.WEEKDAYNAME")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.DateFunctions.WeekdayName);
                return variantFuncVariants;
              }
              break;
            }
          case 25:
            {
              // The twenty-five-letter names CONVERT.TOBASE64CHARARRAY and
              // SYSTEM.CONVERT.CHANGETYPE differ in their first letter.
              switch (str[0])
              {
                case 'C':
                  {
                    if (str == "CONVERT.TOBASE64CHARARRAY")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ToBase64CharArray);
                      return variantFuncVariants;
                    }
                    break;
                  }
                case 'S':
                  {
                    if (str == "SYSTEM.CONVERT.CHANGETYPE")
                    {
                      variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ChangeType);
                      return variantFuncVariants;
                    }
                    break;
                  }
              }
              break;
            }
          case 27:
            {
              // The longest spellings carry both the SYSTEM. and CONVERT. prefixes, and each has a
              // length to itself. So 27, 29, 32 and 34 each need only the full comparison.
              if (str == "CONVERT.FROMBASE64CHARARRAY")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.FromBase64CharArray);
                return variantFuncVariants;
              }
              break;
            }
          case 29:
            {
              if (str == "SYSTEM.CONVERT.TOBASE64STRING")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ToBase64String);
                return variantFuncVariants;
              }
              break;
            }
          case 32:
            {
              if (str == "SYSTEM.CONVERT.TOBASE64CHARARRAY")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.ToBase64CharArray);
                return variantFuncVariants;
              }
              break;
            }
          case 34:
            {
              if (str == "SYSTEM.CONVERT.FROMBASE64CHARARRAY")
              {
                variantFuncVariants = new Func<Variant[], Variant>(BuiltInFunctions.ConversionFunctions2.FromBase64CharArray);
                return variantFuncVariants;
              }
              break;
            }
        }
      }
      // Reached when no length case exists or when a chosen candidate fails its full comparison. A
      // null return tells the caller that the name is not a multiple-argument built-in here.
      variantFuncVariants = null;
      return variantFuncVariants;
    }

    /// <summary>
    /// Holds array helpers that the lookup exposes as INDEXOF and ARRAY.INDEXOF.
    /// </summary>
    private static class ArrayFunctions
    {
      /// <summary>
      /// Searches a one-dimensional array for a value with Array.IndexOf and returns the index
      /// wrapped in a Variant. The search uses the array's own equality rules and yields the lower
      /// bound minus one, normally -1, when nothing is found. The argument count picks the
      /// overload: two arguments search the whole array, three add a start index, and four or more
      /// add a start index and an element count. Arguments after the fourth are ignored.
      /// </summary>
      public static Variant IndexOf(Variant[] arguments)
      {
        int num = arguments.Length;
        // With no arguments at all, this returns an error Variant for the missing first argument.
        // No exception is thrown for this case.
        if (num >= 1)
        {
          // Exactly one argument yields the error Variant for the missing second argument.
          if (num >= 2)
          {
            if (num == 2)
            {
              // The first argument's underlying object must be an Array, or the cast throws
              // InvalidCastException. The value is compared as the object unwrapped from its
              // Variant.
              return new Variant(Array.IndexOf((Array)arguments[0].ToObject(), arguments[1].ToObject()));
            }
            if (num == 3)
            {
              // With three arguments, the start index comes from an explicit int conversion of the
              // Variant, with no error-Variant check as in the four-argument path. For example,
              // array {10, 20, 30, 20}, value 20 and start 2 return 3.
              return new Variant(Array.IndexOf((Array)arguments[0].ToObject(), arguments[1].ToObject(), (int)arguments[2]));
            }
            Array array = (Array)arguments[0].ToObject();
            object value = arguments[1].ToObject();
            // Converting through ToIntVariant lets a start index that cannot become an integer be
            // reported as an error Variant. The error is returned to the caller and no exception
            // is thrown.
            Variant variant = arguments[2].ToIntVariant();
            if (variant.IsError)
            {
              return variant;
            }
            // The count is converted only after the start index succeeds, so when both are invalid
            // the start index error is the one reported.
            Variant variant1 = arguments[3].ToIntVariant();
            if (variant1.IsError)
            {
              return variant1;
            }
            // This searches the count elements that begin at the start index. For example, array
            // {10, 20, 30, 20}, value 20, start 1 and count 2 search indexes 1 and 2 and return 1.
            // A range that falls outside the array makes Array.IndexOf throw
            // ArgumentOutOfRangeException.
            return new Variant(Array.IndexOf(array, value, (int)variant, (int)variant1));
          }
          return Variant.CreateError("Second argument of the Array.IndexOf function cannot be empty.", ErrorCode.InvalidField, null);
        }
        return Variant.CreateError("First argument of the Array.IndexOf function cannot be empty.", ErrorCode.InvalidField, null);
      }
    }

    /// <summary>
    /// Holds Variant values named after the Visual Basic runtime constants: control-character
    /// strings, wrapped VisualBasicReplacement enum members and one integer. The fields are plain
    /// public static fields that the static constructor assigns.
    /// </summary>
    private static class VbConstants
    {
      /// <summary>
      /// Holds a one-character string with the backspace control character. It is set by the static
      /// constructor below, like every field in this class.
      /// </summary>
      public static Variant vbBack;

      public static Variant vbCr;

      /// <summary>
      /// Holds the two-character carriage return plus line feed string. vbNewLine holds the same
      /// text.
      /// </summary>
      public static Variant vbCrLf;

      /// <summary>
      /// This field and vbTextCompare wrap the two VisualBasicReplacement.CompareMethod members
      /// assigned here, for functions that take a comparison mode.
      /// </summary>
      public static Variant vbBinaryCompare;

      /// <summary>
      /// vbFalse, vbTrue and vbUseDefault wrap the three TriState members assigned here, not
      /// Boolean values.
      /// </summary>
      public static Variant vbFalse;

      /// <summary>
      /// vbFirstJan1, vbFirstFourDays, vbFirstFullWeek and vbUseSystem wrap FirstWeekOfYear
      /// members, for date functions that take a first-week rule.
      /// </summary>
      public static Variant vbFirstJan1;

      public static Variant vbFirstFourDays;

      public static Variant vbFirstFullWeek;

      /// <summary>
      /// Each weekday field and vbUseSystemDayOfWeek wrap a FirstDayOfWeek member.
      /// </summary>
      public static Variant vbFriday;

      public static Variant vbFormFeed;

      /// <summary>
      /// vbGeneralDate, vbLongDate, vbLongTime, vbShortDate and vbShortTime wrap DateFormat
      /// members.
      /// </summary>
      public static Variant vbGeneralDate;

      /// <summary>
      /// The casing, width, kana and Chinese script fields wrap VbStrConv members, for functions
      /// that take a conversion mode.
      /// </summary>
      public static Variant vbHiragana;

      public static Variant vbKatakana;

      public static Variant vbLf;

      public static Variant vbLinguisticCasing;

      public static Variant vbLongDate;

      public static Variant vbLongTime;

      public static Variant vbLowerCase;

      public static Variant vbMonday;

      public static Variant vbNarrow;

      public static Variant vbNewLine;

      public static Variant vbNullChar;

      /// <summary>
      /// Holds a Variant built from a null string reference.
      /// </summary>
      public static Variant vbNullString;

      /// <summary>
      /// Holds a fixed negative integer wrapped in a Variant. It is the only numeric literal among
      /// these constants.
      /// </summary>
      public static Variant vbObjectError;

      public static Variant vbProperCase;

      public static Variant vbSaturday;

      public static Variant vbShortDate;

      public static Variant vbShortTime;

      public static Variant vbSimplifiedChinese;

      public static Variant vbSunday;

      public static Variant vbTab;

      public static Variant vbTextCompare;

      public static Variant vbThursday;

      public static Variant vbTuesday;

      public static Variant vbTraditionalChinese;

      public static Variant vbTrue;

      public static Variant vbUpperCase;

      public static Variant vbUseDefault;

      public static Variant vbUseSystem;

      public static Variant vbUseSystemDayOfWeek;

      public static Variant vbVerticalTab;

      public static Variant vbWednesday;

      public static Variant vbWide;

      /// <summary>
      /// The runtime runs this static constructor once, before the first access to any VbConstants
      /// field. After that, every field holds the Variant assigned here until code writes to it.
      /// </summary>
      static VbConstants()
      {
        // Control-character constants are stored as string Variants built from C# escape
        // sequences. For example, vbTab becomes a one-character string holding the tab character.
        BuiltInFunctions.VbConstants.vbBack = new Variant("\b");
        BuiltInFunctions.VbConstants.vbCr = new Variant("\r");
        BuiltInFunctions.VbConstants.vbCrLf = new Variant("\r\n");
        // Variant.FromObject boxes the enum member, so the Variant carries the
        // VisualBasicReplacement enum value itself and not a plain integer.
        BuiltInFunctions.VbConstants.vbBinaryCompare = Variant.FromObject(VisualBasicReplacement.CompareMethod.Binary);
        BuiltInFunctions.VbConstants.vbFalse = Variant.FromObject(VisualBasicReplacement.TriState.False);
        BuiltInFunctions.VbConstants.vbFirstJan1 = Variant.FromObject(VisualBasicReplacement.FirstWeekOfYear.Jan1);
        BuiltInFunctions.VbConstants.vbFirstFourDays = Variant.FromObject(VisualBasicReplacement.FirstWeekOfYear.FirstFourDays);
        BuiltInFunctions.VbConstants.vbFirstFullWeek = Variant.FromObject(VisualBasicReplacement.FirstWeekOfYear.FirstFullWeek);
        BuiltInFunctions.VbConstants.vbFriday = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.Friday);
        BuiltInFunctions.VbConstants.vbFormFeed = new Variant("\f");
        BuiltInFunctions.VbConstants.vbGeneralDate = Variant.FromObject(VisualBasicReplacement.DateFormat.GeneralDate);
        BuiltInFunctions.VbConstants.vbHiragana = Variant.FromObject(VisualBasicReplacement.VbStrConv.Hiragana);
        BuiltInFunctions.VbConstants.vbKatakana = Variant.FromObject(VisualBasicReplacement.VbStrConv.Katakana);
        BuiltInFunctions.VbConstants.vbLf = new Variant("\n");
        BuiltInFunctions.VbConstants.vbLinguisticCasing = Variant.FromObject(VisualBasicReplacement.VbStrConv.LinguisticCasing);
        BuiltInFunctions.VbConstants.vbLongDate = Variant.FromObject(VisualBasicReplacement.DateFormat.LongDate);
        BuiltInFunctions.VbConstants.vbLongTime = Variant.FromObject(VisualBasicReplacement.DateFormat.LongTime);
        BuiltInFunctions.VbConstants.vbLowerCase = Variant.FromObject(VisualBasicReplacement.VbStrConv.Lowercase);
        BuiltInFunctions.VbConstants.vbMonday = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.Monday);
        BuiltInFunctions.VbConstants.vbNarrow = Variant.FromObject(VisualBasicReplacement.VbStrConv.Narrow);
        // vbNewLine is built from the same "\r\n" literal as vbCrLf. The result does not depend on
        // the platform's line ending.
        BuiltInFunctions.VbConstants.vbNewLine = new Variant("\r\n");
        // vbNullChar is a one-character string holding the U+0000 character. It is not empty, and
        // it is not the same as the null-string constant on the next line.
        BuiltInFunctions.VbConstants.vbNullChar = new Variant("\0");
        // The cast to string picks the Variant constructor that takes a string, so the stored
        // value comes from a null string reference.
        BuiltInFunctions.VbConstants.vbNullString = new Variant((string)null);
        BuiltInFunctions.VbConstants.vbObjectError = new Variant(-2147221504);
        BuiltInFunctions.VbConstants.vbProperCase = Variant.FromObject(VisualBasicReplacement.VbStrConv.ProperCase);
        BuiltInFunctions.VbConstants.vbSaturday = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.Saturday);
        BuiltInFunctions.VbConstants.vbShortDate = Variant.FromObject(VisualBasicReplacement.DateFormat.ShortDate);
        BuiltInFunctions.VbConstants.vbShortTime = Variant.FromObject(VisualBasicReplacement.DateFormat.ShortTime);
        BuiltInFunctions.VbConstants.vbSimplifiedChinese = Variant.FromObject(VisualBasicReplacement.VbStrConv.SimplifiedChinese);
        BuiltInFunctions.VbConstants.vbSunday = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.Sunday);
        BuiltInFunctions.VbConstants.vbTab = new Variant("\t");
        BuiltInFunctions.VbConstants.vbTextCompare = Variant.FromObject(VisualBasicReplacement.CompareMethod.Text);
        BuiltInFunctions.VbConstants.vbThursday = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.Thursday);
        BuiltInFunctions.VbConstants.vbTuesday = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.Tuesday);
        BuiltInFunctions.VbConstants.vbTraditionalChinese = Variant.FromObject(VisualBasicReplacement.VbStrConv.TraditionalChinese);
        BuiltInFunctions.VbConstants.vbTrue = Variant.FromObject(VisualBasicReplacement.TriState.True);
        BuiltInFunctions.VbConstants.vbUpperCase = Variant.FromObject(VisualBasicReplacement.VbStrConv.Uppercase);
        BuiltInFunctions.VbConstants.vbUseDefault = Variant.FromObject(VisualBasicReplacement.TriState.UseDefault);
        // vbUseSystem wraps the FirstWeekOfYear member named System. The similarly named
        // vbUseSystemDayOfWeek on the next line wraps the FirstDayOfWeek member instead, so the
        // two are not interchangeable.
        BuiltInFunctions.VbConstants.vbUseSystem = Variant.FromObject(VisualBasicReplacement.FirstWeekOfYear.System);
        BuiltInFunctions.VbConstants.vbUseSystemDayOfWeek = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.System);
        BuiltInFunctions.VbConstants.vbVerticalTab = new Variant("\v");
        BuiltInFunctions.VbConstants.vbWednesday = Variant.FromObject(VisualBasicReplacement.FirstDayOfWeek.Wednesday);
        // vbWide is the last field assigned. Adding a constant needs both a field declaration
        // above and an assignment in this constructor, or the field stays at its default value.
        BuiltInFunctions.VbConstants.vbWide = Variant.FromObject(VisualBasicReplacement.VbStrConv.Wide);
      }
    }
  }
}
