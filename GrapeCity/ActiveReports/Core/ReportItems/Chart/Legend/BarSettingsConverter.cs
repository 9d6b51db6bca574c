namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using Chart = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

    /// <summary> Provides methods to convert classic settings inherited from <see cref="BarShapeSettings"/> to DV chart settings.</summary>
    internal static class BarSettingsConverter
    {
        /// <summary> Convert classic barsettings to DV barsettings </summary> 
        /// <param name="settings">ActiveReports' chart element whose properties are to be converted to DV chart properties</param> 
        /// <returns>DV barsettings</returns> 
        public static Chart.BarSettings Convert(BarShapeSettings settings)
        {
            // When no classic settings exist, the widths default to 0.55, which is 55% expressed
            // as a fraction.
            var defaultBarSetting = new Chart.BarSettings
            {
                BottomWidth = 0.55,
                NeckHeight = 1,
                Overlap = 0,
                TopWidth = 0.55,
                Width = 0.55
            };
            if (settings == null)
            {
                return defaultBarSetting;
            }
            else
            {
                // Any unset value stays null here instead of taking the 0.55 default.
                return new Chart.BarSettings
                {
                    BottomWidth = GetSettingInMaxRange(settings.BottomWidth),
                    NeckHeight = GetSettingInMaxRange(settings.NeckHeight),
                    Overlap = GetSettingInMaxRange(settings.Overlap),
                    TopWidth = GetSettingInMaxRange(settings.TopWidth),
                    Width = GetSettingInMaxRange(settings.Width)
                };
            }
        }

        /// <summary>
        /// Classic values above 1 are read as percentages and scaled to fractions, so 55 becomes
        /// 0.55. Values up to 1, including exactly 1, pass through unchanged.
        /// </summary>
        private static double? GetSettingInMaxRange(double? setting)
        {
            if(setting != null && setting > 1)
            {
                return setting /= 100;
            }
            return setting;
            
        }
    }
}
