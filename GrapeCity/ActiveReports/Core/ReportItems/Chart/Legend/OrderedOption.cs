namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class OrderedOption<T0>
    {
        private T0 _m_item;
        private double _m_index;
        private double _m_priority;
        private double _m_optionIndex;
        private IPlugin _m_option;
        /// <summary>
        /// OrderedOption constructor.
        /// </summary>
        public OrderedOption(T0 item, double index, double priority, double optionIndex, IPlugin option)
        {
            _m_item = item;
            _m_index = index;
            _m_priority = priority;;
            _m_optionIndex = optionIndex;
            _m_option = option;
        }

        /// <summary>
        /// Exporter.
        /// </summary>
        public T0 Item {
            get { return _m_item; }
            set { _m_item = value; }
        }

        /// <summary>
        /// Applicatable index within the same type.
        /// </summary>
        public double index 
        {
            get { return _m_index; }
            set { _m_index = value; }
        }

        /// <summary>
        /// Priority order among all types.
        /// </summary>
        public double priority 
        {
            get { return _m_priority; }
            set { _m_priority = value; } 
        }

        /// <summary>
        /// Only used when plugin has option.
        /// </summary>
        public double optionIndex 
        {
            get { return _m_optionIndex; }
            set { _m_optionIndex = value; }
        }

        /// <summary>
        /// Will be passed to Plugin's build* function.
        /// </summary>
        public IPlugin option 
        {
            get { return _m_option; }
            set { _m_option = value; }
        }
    }
}
