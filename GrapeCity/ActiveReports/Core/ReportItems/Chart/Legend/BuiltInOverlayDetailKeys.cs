/*
 * Resolves which detail-key policy an overlay uses. Plugins in a caller-supplied rule list are
 * checked in the order ResolveOptions yields them, and the first non-null policy wins. If none
 * gives one, the shared OverlayDetailKeyPolicy instance is used. One lazily created instance of
 * this resolver, built with an empty plugin list, is shared through _buildInOverlayDetailKeys.
 */
using System.Collections.Generic;
using System.Runtime.CompilerServices;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class BuiltInOverlayDetailKeys : PluginModelResolver<IDetailKeyPolicyProvider>
  {
	public const string _pluginType = "Compatible";

	private static BuiltInOverlayDetailKeys _instance;

	/// <summary>
	/// Synchronized on a static method locks on the type, so concurrent first calls cannot create
	/// two instances.
	/// </summary>
	[MethodImpl(MethodImplOptions.Synchronized)]
	public static BuiltInOverlayDetailKeys _buildInOverlayDetailKeys()
	{
	  if (_instance == null)
	  {
		_instance = new BuiltInOverlayDetailKeys(new List<IDetailKeyPolicyProvider>(), _pluginType);
	  }
	  return _instance;
	}

	public BuiltInOverlayDetailKeys(List<IDetailKeyPolicyProvider> plugins, string pluginType)
	  : base(plugins, pluginType)
	{ }

	/// <summary>
	/// A plugin that does not implement IDetailKeyPolicyProvider yields null instead of throwing on
	/// the cast.
	/// </summary>
	protected override IDetailKeyPolicyProvider CreateModel(IPluginInfo plugin)
	{
	  var result = plugin as IDetailKeyPolicyProvider;
	  if (result != null)
	  {
		return result;
	  }
	  return null;
	}

	/// <summary>
	/// Plugins whose provider returns null are skipped, so a later plugin or the default fallback
	/// can still supply the policy.
	/// </summary>
	public IDetailKeyPolicy _overlayDetailKey(List<IPlugin> rules, PluginRegistry plugins = null)
	{
	  foreach (var plugin in ResolveOptions(rules, plugins))
	  {
		var detailKey = plugin.Item._buildOverlayDetailKeyPolicy();
		if (detailKey != null)
		{
		  return detailKey;
		}
	  }
	  return OverlayDetailKeyPolicy._overlayDetailKeyPolicyBuilder._buildOverlayDetailKeyPolicy();
	}
  }
}
