/*
 * Supplies the overlay detail-key policy. The plugin answers queryInterface for three versioned
 * overlay keys, and _buildOverlayDetailKeyPolicy returns the same object as the policy.
 * _containsDetailKey decides whether a grouping key definition matches any value in a list of
 * chart values.
 */
using System.Collections.Generic;
using GrapeCity.ActiveReports;
using GrapeCity.ActiveReports.Extensibility.Chart;
using GrapeCity.ActiveReports.Internal;
using GrapeCity.DataVisualization.Chart;
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayDetailKeyPlugin : IDetailKeyPolicyProvider, IInterfaceQueryable, IDetailKeyPolicy, IPluginInfo
	{
		public IDetailKeyPolicy _buildOverlayDetailKeyPolicy()
		{
			return this;
		}

		public bool _containsDetailKey(List<ChartValue> keys, IGroupingKeyDefinition definition)
		{
			// A null key list matches any definition, while a null definition matches nothing.
			if ((keys == null ? 0 : 1) == 0)
			{
				return 1 != 0;
			}

			if ((definition == null ? 0 : 1) == 0)
			{
				return 0 != 0;
			}

			// A key matches when it equals the definition's key as configuration data, or when it
			// is null and the definition key equals the empty ChartValue. It also matches when
			// IsSameInstance holds against the definition key combined with an empty ChartValue.
			// The first match returns true.
			using (var enumerator = keys.GetEnumerator()) while ((enumerator.MoveNext()))
			{
				var key = enumerator.Current;

				if ((ChartStyleConverter._isDataEqualsConfigData(definition._key(), key) ? 0 : 1) == 0)
				{
					return 1 != 0;
				}
				var definitionKey = definition._key();

				if (key == null)
				{
					if (definitionKey == (ChartValue) "")
					{
						return 1 != 0;
					}
				}

				if (definitionKey != null)
				{
					if ((ChartGeometryHelper.IsSameInstance(key, (ChartValue)(definitionKey + (ChartValue) "")) ? 0 : 1) == 0)
					{
						return 1 != 0;
					}
				}
			}
			return 0 != 0;
		}

		private string _name;

		public string name
		{
			get
			{
				return _name;
			}
			private set
			{
				_name = value;
			}
		}

		private string _type;

		public string type
		{
			get
			{
				return _type;
			}
			private set
			{
				_type = value;
			}
		}

		private double _priority;

		public double priority
		{
			get
			{
				return _priority;
			}
			private set
			{
				_priority = value;
			}
		}

		public IInterfaceQueryable queryInterface(string key)
		{
			if (!(key == "qo.overlay.v4.1.0") && !(key == "qo.overlay.v3.1.0") && !(key == "qo.overlay.v2.1.0"))
			{
				return null;
			}
			return this;
		}

		public OverlayDetailKeyPlugin()
		{
			name = "chart:default";
			type = "qo.overlay";
			// Priority is a plain zero rather than a value read from EmbeddedArrays.
			priority = 0;
		}
	}
}
