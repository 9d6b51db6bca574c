using GrapeCity.DataVisualization.Chart;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
#if INTERNAL_USE
    public
#endif
    class BucketDictionary<T0, T1> : Dictionary<T0, T1>
    {
        private T1 nullKeyValue;
        private bool hasNullKey;

        public T1 Get(T0 key)
        {
            if (key == null)
            {
                return nullKeyValue;
            }
            if (ContainsKey(key))
            {
                return this[key];
            }
            return default(T1);
        }

        public void Set(T0 key, T1 value)
        {
            if (key == null)
            {
                nullKeyValue = value;
                hasNullKey = true;
                return;
            }
            this[key] = value;
        }

        public bool HasKey(T0 key)
        {
            if (key == null)
            {
                return hasNullKey;
            }
            return ContainsKey(key);
        }

        public void _clear()
        {
            Clear();
            hasNullKey = false;
        }

        public int TotalCount
        {
            get
            {
                return Count + (hasNullKey ? 1 : 0);
            }
        }

        public List<T0> KeyList
        {
            get
            {
                return Keys.ToList();
            }
        }
    }
#if INTERNAL_USE
    public
#endif
    abstract class ConverterBase3 : IJsonConverterWriter
    {
        public abstract bool _canConvert(object a);
        public abstract void _writeJson(IJsonWriter a, object b, IJsonSerializerProvider c);

        protected void WriteProperties(IJsonWriter writer, object value, IJsonSerializerProvider provider)
        {
            IJsonSerializerSettings settings = provider._getJsonSerializerSettings();
            IJsonSerializer serializer = provider._getJsonSerializer();
            bool ignoreReadOnlyFields = settings._getIgnoreReadOnlyFields();
            bool ignoreReadOnlyProperties = settings._getIgnoreReadOnlyProperties();
            List<string> fieldNames = (settings._getIncludeFields() ? ReflectionHelper.GetFieldNames(value, ignoreReadOnlyFields) : new List<string>());
            List<string> propertyNames = ReflectionHelper.GetPropertyNames(value, ignoreReadOnlyProperties);
            writer._writeStartObject();
            foreach (string name in fieldNames)
            {
                object fieldValue = HashHelper._getPropertyValue(value, name);
                if (!ShouldSkipProperty(value, name, fieldValue, settings))
                {
                    writer._writeName(name);
                    serializer._serialize(writer, fieldValue);
                }
            }
            foreach (string name in propertyNames)
            {
                object propertyValue = HashHelper._getPropertyValue(value, name);
                if (!ShouldSkipProperty(value, name, propertyValue, settings))
                {
                    writer._writeName(name);
                    serializer._serialize(writer, propertyValue);
                }
            }
            writer._writeEndObject();
        }

        protected bool ShouldSkipProperty(object owner, string name, object value, IJsonSerializerSettings settings)
        {
            if (name == ResourceStrings.LookupString("", 61338))
            {
                string interfaceName = ReflectionHelper.GetInterfaceName(owner);
                if (interfaceName == ResourceStrings.LookupString("", 63366)
                    || interfaceName == ResourceStrings.LookupString("", 58314)
                    || interfaceName == ResourceStrings.LookupString("", 61094))
                {
                    return value == null;
                }
            }
            if (StringUtil.startsWith(name, ResourceStrings.LookupString("", 63429)))
            {
                return true;
            }
            if (ReflectionHelper.HasAttribute(owner, name, typeof(PersistAttribute)))
            {
                return true;
            }
            if (value == null)
            {
                return settings._getIgnoreNullValues();
            }
            return false;
        }
    }
#if INTERNAL_USE
    public
#endif
    class ValueConverter4 : ConverterBase3
    {
        public static readonly ValueConverter4 _defaultConverter = new ValueConverter4();

        public override bool _canConvert(object a)
        {
            return true;
        }

        public override void _writeJson(IJsonWriter writer, object value, IJsonSerializerProvider provider)
        {
            if (value == null)
            {
                writer._writeValue(value);
                return;
            }
            if (ReflectionHelper.IsPrimitive(value))
            {
                writer._writeValue(value);
                return;
            }
            if (ArrayTypeChecks.isArray(value))
            {
                IJsonSerializer serializer = provider._getJsonSerializer();
                List<object> items = ConvertHelper.asArray<object>(value);
                writer._writeStartArray();
                foreach (object item in items)
                {
                    serializer._serialize(writer, item);
                }
                writer._writeEndArray();
                return;
            }
            if (ReflectionHelper.IsDictionary(value))
            {
                IJsonSerializer serializer = provider._getJsonSerializer();
                writer._writeStartObject();
                foreach (string name in HashHelper._getPropertyNames(value, true))
                {
                    writer._writeName(name);
                    serializer._serialize(writer, HashHelper._getPropertyValue(value, name));
                }
                writer._writeEndObject();
                return;
            }
            WriteProperties(writer, value, provider);
        }
    }
#if INTERNAL_USE
    public
#endif
    class ConverterSerializer : IJsonSerializer
    {
        private readonly List<IJsonConverterWriter> converters;
        private readonly IJsonSerializerProvider provider;

        public ConverterSerializer(IJsonSerializerSettings settings, List<IJsonConverterWriter> converterList)
        {
            converters = converterList;
            provider = new SerializerContext(this, settings);
        }

        public void _serialize(IJsonWriter writer, object value)
        {
            IJsonConverterWriter converter = HashHelper._find<IJsonConverterWriter>(converters, new Matcher<IJsonConverterWriter>(candidate => candidate._canConvert(value)));
            if (converter != null)
            {
                converter._writeJson(writer, value, provider);
                return;
            }
            ValueConverter4._defaultConverter._writeJson(writer, value, provider);
        }
    }
#if INTERNAL_USE
    public
#endif
    class SerializerContext : IJsonSerializerProvider
    {
        private readonly IJsonSerializer serializer;
        private readonly IJsonSerializerSettings settings;

        public SerializerContext(IJsonSerializer jsonSerializer, IJsonSerializerSettings serializerSettings)
        {
            serializer = jsonSerializer;
            settings = serializerSettings;
        }

        public IJsonSerializer _getJsonSerializer()
        {
            return serializer;
        }

        public IJsonSerializerSettings _getJsonSerializerSettings()
        {
            return settings;
        }
    }
#if INTERNAL_USE
    public
#endif
    class SerializerSettings : IJsonSerializerSettings
    {
        private readonly bool includeFields;
        private readonly bool ignoreNullValues;
        private readonly bool ignoreReadOnlyProperties;
        private readonly bool ignoreReadOnlyFields;

        public SerializerSettings(bool includeFields = false, bool ignoreNullValues = false, bool ignoreReadOnlyProperties = false, bool ignoreReadOnlyFields = false)
        {
            this.includeFields = includeFields;
            this.ignoreNullValues = ignoreNullValues;
            this.ignoreReadOnlyProperties = ignoreReadOnlyProperties;
            this.ignoreReadOnlyFields = ignoreReadOnlyFields;
        }

        public bool _getIgnoreNullValues()
        {
            return ignoreNullValues;
        }

        public bool _getIgnoreReadOnlyProperties()
        {
            return ignoreReadOnlyProperties;
        }

        public bool _getIgnoreReadOnlyFields()
        {
            return ignoreReadOnlyFields;
        }

        public bool _getIncludeFields()
        {
            return includeFields;
        }
    }
#if INTERNAL_USE
    public
#endif
    class ReflectionHelper
    {
        public static bool IsPrimitive(object value)
        {
            if (value == null)
            {
                return false;
            }
            if (ValueHelper._anyObjectIsNumber(value)
                || ValueHelper._anyObjectIsBoolean(value)
                || ValueHelper._anyObjectIsString(value)
                || ValueHelper._anyObjectIsDate(value)
                || value is System.Text.Json.JsonElement
                || value is char)
            {
                return true;
            }
            return ValueConverter3.IsEnumType(value.GetType());
        }

        public static bool IsDictionary(object value)
        {
            if (value == null)
            {
                return false;
            }
            return value is IDictionary;
        }

        public static string GetInterfaceName(object value)
        {
            if (value == null)
            {
                return null;
            }
            Type type = value.GetType();
            Type[] interfaces = type.GetInterfaces();
            Type baseType = type.BaseType;
            Type[] baseInterfaces = baseType == null ? null : baseType.GetInterfaces();
            Type[] ownInterfaces = interfaces.Except(baseInterfaces ?? Enumerable.Empty<Type>()).ToArray();
            if (ownInterfaces.Length != 0)
            {
                return ownInterfaces[0].Name;
            }
            return null;
        }

        public static bool HasAttribute(object value, string memberName, Type attributeType)
        {
            MemberInfo[] members = value.GetType().GetMember(memberName);
            for (int index = 0; index < members.Length; index += 1)
            {
                if (members[index].GetCustomAttribute(attributeType) != null)
                {
                    return true;
                }
            }
            return false;
        }

        public static List<string> GetFieldNames(object value, bool ignoreReadOnly)
        {
            List<string> names = new List<string>();
            BindingFlags flags = (BindingFlags)EmbeddedArrays.GetInt(50);
            FieldInfo[] fields = value.GetType().GetFields(flags);
            for (int index = 0; index < fields.Length; index += 1)
            {
                FieldInfo field = fields[index];
                if (ignoreReadOnly && field.IsInitOnly)
                {
                    continue;
                }
                names.Add(field.Name);
            }
            return names;
        }

        public static List<string> GetPropertyNames(object value, bool ignoreReadOnly)
        {
            List<string> names = new List<string>();
            BindingFlags flags = (BindingFlags)EmbeddedArrays.GetInt(50);
            PropertyInfo[] properties = value.GetType().GetProperties(flags);
            for (int index = 0; index < properties.Length; index += 1)
            {
                PropertyInfo property = properties[index];
                if (ignoreReadOnly && property.CanRead && !property.CanWrite)
                {
                    continue;
                }
                names.Add(property.Name);
            }
            return names;
        }
    }
}
