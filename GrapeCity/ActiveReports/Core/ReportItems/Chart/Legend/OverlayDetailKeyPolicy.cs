/*
 * Default detail-key policy for overlays. It acts as both the provider and the policy, so one
 * shared instance serves both roles. It is the fallback when no plugin supplies a policy.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
  internal class OverlayDetailKeyPolicy : IDetailKeyPolicyProvider, IInterfaceQueryable, IDetailKeyPolicy
  {
	public OverlayDetailKeyPolicy() { }

	public static readonly OverlayDetailKeyPolicy _overlayDetailKeyPolicyBuilder = new OverlayDetailKeyPolicy();
	/// <summary>
	/// Returns this same object instead of building a new policy.
	/// </summary>
	public IDetailKeyPolicy _buildOverlayDetailKeyPolicy()
	{
	  return this;
	}
	/// <summary>
	/// A null definition list means no filter, so every key matches. Null data never matches.
	/// Otherwise the result is true as soon as any definition equals the data's key according to
	/// ChartStyleConverter._isDataEqualsConfigData, and false for an empty list.
	/// </summary>
	public bool _containsDetailKey(List<ChartValue> definitions, IGroupingKeyDefinition data)
	{
	  if (definitions == null)
		return true;
	  if (data == null)
		return false;
	  foreach (var definition in definitions)
	  {
		if (ChartStyleConverter._isDataEqualsConfigData(data._key(), definition))
		{
		  return true;
		}
	  }
	  return false;
	}

	/// <summary>
	/// Both names resolve to this object, matching its two roles.
	/// </summary>
	public IInterfaceQueryable queryInterface(string typeName)
	{
	  if (typeName == "OverlayDetailKeyPolicyBuilder")
		return this;
	  if (typeName == "OverlayDetailKeyPolicy")
		return this;
	  return null;
	}
  }
}
