namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    /// <summary>Encapsulates an <see cref="object"/> with the abilities of <see cref="IIdentifierResolver"/>.</summary>
    internal class ItemIdentifierResolver : IIdentifierResolver, IInterfaceQueryable
    {
        private readonly object identifierValue;

        /// <summary>Creates a <see cref="ItemIdentifierResolver"/>.</summary>
        /// <param name="value">The <see cref="object"/> to encapsulate.</param>
        public ItemIdentifierResolver(object value)
        {
            this.identifierValue = value;
        }

        /// <summary>Implements <see cref="IIdentifierResolver.getIdentifierValue">IIdentifierResolver.getIdentifierValue</see>.</summary>
        /// <param name="identifierName">An identifier.</param>
        /// <returns>
        ///   • The encapsulated value if <paramref name="identifierName"/> is "<c>current</c>". <br />
        ///   • A value read by a <see cref="SlicedPathProvider"/> if <paramref name="identifierName"/> starts with "<c>@</c>". <br />
        ///   • <c>null</c> otherwise.
        /// </returns>
        public object getIdentifierValue(string identifierName)
        {
            if (identifierName == "current")
            {
                return this.identifierValue;
            }
            else if (identifierName.Length > 1)
            {
                if (identifierName.Substring(0, 1) == "@")
                {
                    if (this.identifierValue != null)
                    {
                        var value = new SlicedPathProvider(identifierName.Substring(1));
                        return value._getValue(this.identifierValue);
                    }
                }
            }

            return null;
        }

        /// <summary>Implements <see cref="IInterfaceQueryable.queryInterface">IInterfaceQueryable.queryInterface</see>.</summary>
        /// <param name="name">An interface name.</param>
        /// <returns>
        ///   <see langword="this" /> if <paramref name="name"/> is a ISDKExpressionIdentifier interface name.<br />
        ///   <c>null</c>                  otherwise.
        /// </returns>
        public IInterfaceQueryable queryInterface(string name)
        {
            if (name == "[IOC]GrapeCity.DataVisualization.Chart.Expression.ISDKExpressionIdentifier")
            {
                return this;
            }

            return null;
        }
    }
}
