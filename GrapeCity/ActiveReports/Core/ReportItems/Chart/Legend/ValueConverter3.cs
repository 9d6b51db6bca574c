/*
 * Reflection helpers that choose a constructor and coerce argument values to a parameter type.
 * FindConstructor picks a constructor whose parameter types match a list, where a null entry
 * matches any type. ConvertValue fills lists through a looked-up add method, maps between Int32
 * and enums, and converts between Int32 and double, returning the source unchanged otherwise.
 * GetEnumType and IsEnumType treat a Nullable enum the same as the enum itself.
 */
using System;
using System.Collections.Generic;
using System.Reflection;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ValueConverter3
    {
        #region constructor

        /// <summary>
        /// search constructor
        /// </summary>
        /// <param name="classType"></param>
        /// <param name="parameterTypes"> The element of the array is System.Type type variable is passed. </param>
        /// <returns></returns>
        public static ConstructorInfo FindConstructor(Type classType, object[] parameterTypes)
        {
            var constructorList = classType.GetConstructors();
            // The first public constructor is the result whenever no other constructor matches.
            ConstructorInfo hitConstructor = constructorList[0];
            // With a single constructor, it is returned without checking parameterTypes.
            if (constructorList.Length <= 1)       // Avoid searching.
            {
                return hitConstructor;
            }
            foreach (var info in constructorList)
            {
                var parameters = info.GetParameters();
                // The number of parameters must equal the length of parameterTypes exactly.
                if (parameters.Length != parameterTypes.Length)
                { 
                    continue;
                }
                var doesEvenType = true;
                for (var i = 0; i < parameters.Length; ++i)
                {
                    // A null entry acts as a wildcard; otherwise the types must be equal, so a
                    // derived type does not match. For example, {typeof(string), null} matches
                    // both (string, int) and (string, object).
                    if (parameterTypes[i] != null)
                    {
                        if (!(parameters[i].ParameterType.Equals(parameterTypes[i])))
                        {
                            doesEvenType = false;
                            break;
                        }
                    }
                }
                if (!doesEvenType)
                {
                    continue;
                }
                // The first match in GetConstructors order is chosen.
                hitConstructor = info; break;
            }
            return hitConstructor;
        }
        #endregion

        public static bool IsEnumType(Type type)
        {
            return GetEnumType(type) != null;
        }

        public static Type GetEnumType(Type type)
        {
            if (type.IsEnum)
            {
                return type;
            }

            // A Nullable<T> is unwrapped, so Nullable<DayOfWeek> yields DayOfWeek.
            var a_type_nullable_element = Nullable.GetUnderlyingType(type);
            if (a_type_nullable_element != null &&  a_type_nullable_element.IsEnum)
            {
                return a_type_nullable_element;
            }

            return null;
        }

        /// <summary>
        /// @return The argument value is conditioned and return
        /// </summary>
        /// <param name="source"></param>
        /// <param name="targetType"></param>
        /// <returns></returns>
        public static object ConvertValue(object source, Type targetType)
        {
            if (source == null)
            {
                return null;
            }
            // List conversion is tried only when the source is not already of the target type; any
            // IList, including an array, qualifies.
            if (targetType != source.GetType())
            {
                var source_asList = source as System.Collections.IList;
                if (source_asList != null)
                {
                    // The target type needs a parameterless constructor. Each element is passed,
                    // in order and unconverted, to the add method found by its looked-up name.
                    var target = Activator.CreateInstance(targetType);
                    var addMethod = targetType.GetMethod(ResourceStrings.LookupString("", 58459));
                    for (var i = 0; i < source_asList.Count; ++i)
                    {
                        addMethod.Invoke(target, new object[] { source_asList[i] });
                    }
                    return target;
                }
            }
            // Only a boxed Int32 is mapped to an enum target, including a Nullable enum, through
            // Enum.ToObject; for example, 2 becomes the member whose value is 2.
            if (IsEnumType(targetType))
            {
                // parameter expected was Enum type
                if (source is System.Int32)
                {
                    var source_asEnum = (Int32)source;
                    return Enum.ToObject(GetEnumType(targetType), source_asEnum);
                }
            }

            // An enum source is converted to Int32 only when the target is Int32 or
            // Nullable<Int32>.
            if (IsEnumType(source.GetType()))
            {
                if (targetType == typeof(System.Int32)
                    || targetType == typeof(System.Nullable<System.Int32>))
                {
                    return Convert.ToInt32(source);
                }
            }

            if (targetType == typeof(System.Double)
                    || targetType == typeof(System.Nullable<double>))
            {
                // An Int32 is widened to double for a double or Nullable<double> target.
                if (source is Int32)
                {
                    var source_asInt32 = (Int32)source;
                    return (double)source_asInt32;
                }
            }
            if (targetType == typeof(Int32)
                || targetType == typeof(System.Nullable<Int32>))
            {
                if (source is double)
                {
                    var source_asDouble = (double)source;
                    unchecked
                    {
                        // Convert.ToInt32 rounds to the nearest integer with halves going to even,
                        // so 2.5 becomes 2 and 3.5 becomes 4.
                        return Convert.ToInt32(source_asDouble);
                    }
                }
            }

            // Every other case, including a source already of the target type, is returned
            // unchanged.
            return source;
        }
    }
    // in this class, there is a code that running the way using the reflection.
}
