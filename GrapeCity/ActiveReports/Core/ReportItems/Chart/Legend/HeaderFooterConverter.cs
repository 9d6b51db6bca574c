namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using Chart = GrapeCity.ActiveReports.Core.ReportItems.Chart.Definition;

    /// <summary> Provides methods to convert classic settings inherited from <see cref="ChartTitleBlock"/> to DV chart settings.</summary>
    internal static class HeaderFooterConverter
    {
        /// <summary> Convert classic headerfooter to DV headerfooter </summary>
        /// <param name="headerFooter">ActiveReports' chart element whose properties are to be converted to DV chart properties</param> 
        /// <returns>DV headerfooter</returns> 
        public static Chart.HeaderFooter Convert(ChartTitleBlock headerFooter)
        {
            // A null classic block still yields an empty header/footer object, never null.
            var renderHeaderFooter = new Chart.HeaderFooter();
            if (headerFooter != null)
            {
                renderHeaderFooter.HAlign = ChartConverter3.ConvertHAlign(headerFooter.HAlign);
                renderHeaderFooter.Height = headerFooter.Height;
                // The style is assigned before the text style is copied into it, so the text
                // properties land on the style the DV object now holds.
                renderHeaderFooter.Style = headerFooter.Style;
                renderHeaderFooter.Title = headerFooter.Title;
                renderHeaderFooter.VAlign = ChartConverter3.ConvertVAlign(headerFooter.VAlign);
                ChartUtilities.CopyTextStyle(renderHeaderFooter.Style, headerFooter.TextStyle);
            }
            return renderHeaderFooter;
        }
    }
}
