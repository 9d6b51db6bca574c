/*
 * Plugin descriptor with a fixed name, the type "dataCollection" and priority 0. It answers
 * interface queries for two identifiers by returning itself. It builds a LegendItemBuilder only
 * for sources that carry custom legend encoding. A single shared instance is exposed through
 * _defaultPlugin.
 */
using System;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class LegendPluginInfo : ILegendInitializerProvider, IInterfaceQueryable, IPluginInfo
    {
        private string _name;
        private string _type;
        private double _priority;

        public LegendPluginInfo()
        {
            this.name = ("Gcdv.LegendCollectionPlugIns.Default" as String);

            this.type = ("dataCollection" as string);

            this.priority = 0;
        }

        /// <summary>
        /// Both checks must pass: the source's definition must be an ICustomLegendEncoding and the
        /// source itself a SeriesCollection. In every other case it returns null.
        /// </summary>
        public ILegendInitializer _buildLegendInitializer(ILegend source)
        {
            if (source._getDefinition() is ICustomLegendEncoding)
            {
                if (source is SeriesCollection)
                {
                    var collections = ArrayExtensions.asArray<ICustomLegendEncoding>((source as SeriesCollection)._definitions);

                    return new LegendItemBuilder(source as SeriesCollection, collections);
                }
            }

            return null;
        }

        public string name
        {
            get
            {
                return this._name;
            }
            private set
            {
                this._name = value;
            }
        }
        public string type
        {
            get
            {
                return this._type;
            }
            private set
            {
                this._type = value;
            }
        }
        public double priority
        {
            get
            {
                return this._priority;
            }
            private set
            {
                this._priority = value;
            }
        }
        public IInterfaceQueryable queryInterface(string identifier)
        {
            // The comparison is an exact string match; any other identifier gets null.
            if (identifier == ("ICollectionPlugin" as string) || identifier == ("ILegendPlugin" as string))
            {
                return this;
            }

            return null;
        }

        /// <summary>
        /// The properties have private setters, so this instance's name, type and priority stay as
        /// the constructor set them.
        /// </summary>
        public static readonly LegendPluginInfo _defaultPlugin = new LegendPluginInfo();
    }
}
