/*
 * Pairs a registered plugin info with its without-option flag; both are set only by the
 * constructor because the setters are private, and the registry builds one of these for each
 * plugin it adds.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    class PluginModel : IPluginOptionBinding
    {
        private IPluginInfo _m__plugin;
        private bool _m__withoutOption;
        public PluginModel(IPluginInfo _plugin, bool _withoutOption) : base()
        {
            _m__plugin = _plugin;
            _m__withoutOption = _withoutOption;
        }

        #region Private setter


        public IPluginInfo _plugin 
        { 
            get { return _m__plugin;  }
            private set { _m__plugin = value; }
        
        
        }

        public bool _withoutOption { get { return _m__withoutOption; }
            private set { _m__withoutOption = value; }
        }

        #endregion
    }
}
