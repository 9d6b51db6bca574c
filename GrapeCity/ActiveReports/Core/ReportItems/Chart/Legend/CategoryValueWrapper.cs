/*
 * Exposes a list of axis values as category values.
 */
using System.Collections.Generic;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class CategoryValueWrapper : ICategoryValuesHolder, IInterfaceQueryable
    {
        private readonly List<IAxisValue> values;

        public CategoryValueWrapper(List<IAxisValue> values) : base()
        {
            this.values = values;
        }
        
        public List<ICategoryValue> categoryValues
        {
            get
            {
                // Each read builds a new list of the same length. Values that are not
                // ICategoryValue become null, so the indexes still match the source list.
                return ArrayExtensions.Map<ICategoryValue, IAxisValue>(values, (IAxisValue value) => {
                    if (!(value is ICategoryValue))
                    {
                        return null;
                    }
                    return value as ICategoryValue;
                });
            }
        }
        
        /// <summary>
        /// No interface is exposed.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name)
        {
            return null;
        }
    }
}
