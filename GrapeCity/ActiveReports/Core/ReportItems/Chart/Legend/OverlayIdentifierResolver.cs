/*
 * Resolves identifier names against one overlay item model. One special name returns the model
 * itself. Longer names that start with a fixed prefix have the rest of the name read as a path
 * into the model with PathValueResolver. Any other name gives null.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
	internal class OverlayIdentifierResolver : IIdentifierResolver, IInterfaceQueryable
	{
		private readonly IOverlayItemModel overlayModel;

		public OverlayIdentifierResolver(IOverlayItemModel overlayModel)
		{
			this.overlayModel = overlayModel;
		}

		/// <summary>
		/// name is used with no null check.
		/// </summary>
		public object getIdentifierValue(string name)
		{
			if (name == ResourceStrings.LookupString("", 63579))
			{
				return overlayModel;
			}
			// Both the length threshold and the substring bounds come from EmbeddedArrays, and the
			// prefix comes from ResourceStrings.
			if (name.Length > EmbeddedArrays.GetInt(31))
			{
				if (StringUtil.substring(name, EmbeddedArrays.GetDouble(0), EmbeddedArrays.GetDouble(51)) == ResourceStrings.LookupString("", 60014))
				{
					// With no model, a prefixed name gives null rather than reaching the path
					// resolver.
					if (overlayModel != null)
					{
						// Only the part of the name after the prefix is passed on as the path.
						var resolver = new PathValueResolver(StringUtil.substring(name, EmbeddedArrays.GetDouble(51)));
						return resolver._getValue(overlayModel);
					}
				}
			}
			return null;
		}

		public IInterfaceQueryable queryInterface(string typeName)
		{
			if (typeName == ResourceStrings.LookupString("", 61705))
			{
				return this;
			}
			return null;
		}
	}
}
