/*
 * Shared base for property validators that either throw on a bad value or tolerate it, depending
 * on strict mode. Strictness comes from the owner's IStrictModeOption setting when the owner has
 * one and it is set, otherwise from the flag given at construction. ThrowValidationError is where
 * that choice is made, and ValidateRange builds its range errors through it.
 */
using System;
using System.Collections.Generic;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal abstract class ValidatorBase<TValue>
	{
		protected readonly bool strictByDefault;
		public abstract TValue validate(TValue value,string propertyName,object owner);
		public ValidatorBase(bool strictByDefault=true)
		{
			this.strictByDefault=strictByDefault;
		}
		protected TResult ThrowValidationError<TResult>(TResult value,string propertyName,object owner,ErrorCode code,params object[]parameters)
		{
			// In strict mode the offending value goes first in the error arguments, followed by
			// any extra parameters, such as (value, min); otherwise the value is returned
			// unchanged.
			if(IsStrict(owner))
			{
				List<object> args=new List<object>();
				ArrayExtensions.Append(args,new object[]{value});
				for(var index=0;index<parameters.Length;index++)
				{
					ArrayExtensions.Append(args,new object[]{parameters[index]});
				}
				throw new ErrorMessageException(code,ArrayExtensions.toArray(args));
			}
			return value;
		}
		protected bool IsStrict(object owner)
		{
			var strictMode=GetStrictMode(owner);
			if(strictMode!=null)
			{
				return strictMode.Value;
			}
			return strictByDefault;
		}
		protected object GetPropertyValue(object owner,string propertyName)
		{
			return HashHelper._getPropertyValue(owner,propertyName);
		}
		/// <summary>
		/// Null means the owner gives no preference, either because it lacks IStrictModeOption or
		/// because its setting is unset.
		/// </summary>
		protected bool?GetStrictMode(object owner)
		{
			if(owner is IStrictModeOption)
			{
				return((IStrictModeOption)owner)._strictMode;
			}
			return null;
		}
		protected void ValidateRange(ValueOption option,bool isNumber,string propertyName,object owner,double?min=null,double?max=null,bool exclusiveMin=false,bool exclusiveMax=false)
		{
			if(isNumber)
			{
				// The reported value is the original string when the option was given as a JSON
				// string, otherwise the numeric value.
				var current=!option.option().HasValue||!JsonElementReader.IsString(option.option().Value)?(object)option.value:option.option();
				// With exclusiveMin a value equal to min also fails: a min of 0 rejects 0, while
				// an inclusive min of 0 accepts it.
				if(min.HasValue&&(exclusiveMin?option.value<=min.Value:option.value<min.Value))
				{
					if(exclusiveMin)
					{
						this.ThrowValidationError(current,propertyName,owner,(ErrorCode)EmbeddedArrays.GetInt(59),min);
					}
					else
					{
						this.ThrowValidationError(current,propertyName,owner,(ErrorCode)EmbeddedArrays.GetInt(57),min);
					}
					return;
				}
				if(max.HasValue&&(exclusiveMax?option.value>=max.Value:option.value>max.Value))
				{
					if(exclusiveMax)
					{
						this.ThrowValidationError(current,propertyName,owner,(ErrorCode)EmbeddedArrays.GetInt(58),max);
					}
					else
					{
						this.ThrowValidationError(current,propertyName,owner,(ErrorCode)EmbeddedArrays.GetInt(31),max);
					}
					return;
				}
				this.ThrowValidationError(current,propertyName,owner,(ErrorCode)EmbeddedArrays.GetInt(16));
			}
			else
			{
				this.ThrowValidationError(OptionEnumConverters._toStringFromValueOptionType(option.Type),propertyName,owner,(ErrorCode)EmbeddedArrays.GetInt(16));
			}
		}
	}
}
