/*
 * Builds the client-side data for a chart that is exported as SVG in HTML output. GetData turns
 * the chart report item into chart options and builds a chart view from them. It uses that view
 * only to find the chart's interactive elements, and resolves each element's action to a link
 * through GetActionLink. It then writes a JSON object named "DvOptions" that holds the language,
 * the serialized options, a map from element id to link, and the date/time formatting data of the
 * chart's culture, which TryGetCulture looks up. UseBackgroundImageStyle answers a separate
 * question: whether a web-viewer SVG chart carries a background image.
 */
using System.Globalization;
using System.Linq;
using System.Text;
using GrapeCity.ActiveReports.Core.Rdl;
using GrapeCity.ActiveReports.Core.Export.Html.Page;
using GrapeCity.ActiveReports.Extensibility;
using GrapeCity.ActiveReports.Extensibility.Rendering;
using GrapeCity.ActiveReports.Extensibility.Rendering.Components;
using GrapeCity.ActiveReports.Rendering.Components;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    internal class ChartDataRenderer : IHtmlControlDataRenderer, IRenderer
    {
        /// <summary>
        /// Shared instance; the class has no fields, so one instance can serve every call.
        /// </summary>
        public static IRenderer Instance = new ChartDataRenderer();

        /// <summary>
        /// True only when the preview targets the web viewer, the chart output is SVG, and the
        /// layout area's style has a background image value; a null anywhere in the settings chain
        /// gives false.
        /// </summary>
        public bool UseBackgroundImageStyle(RenderingContextInfo context)
        {
            if (context.Settings?.PreviewSettings?.WebViewer is true)
            {
                if (context.Settings?.OutputChart == DataOutputType.Svg)
                {
                    var layoutArea = context.LayoutArea;
                    var chartStyle = layoutArea.GetStyle();
                    return chartStyle?.BackgroundImageValue != null;
                }
            }
            return false;
        }

        public DataInfo GetData(RenderingContextInfo context)
        {
            var data = new DataInfo();
            var ri = context.LayoutArea.ReportItem as ChartReportItem;
            // Any other output type returns an empty DataInfo, with JsonData and Name left unset.
            if (context.Settings.OutputChart == DataOutputType.Svg)
            {
                ChartOptions2 option = DvOptionBuilder.CreateDvOption(ri, true);
                var rect = new System.Drawing.RectangleF(context.LayoutArea.Left, context.LayoutArea.Top, context.LayoutArea.Width, context.LayoutArea.Height);
                var formatProvider = new StringFormatProvider(null, context.LayoutArea?.ReportItem?.Style);
                var registry = new PluginRegistry();
                registry.register(formatProvider, default(bool?));
                // The view is built only so ChartInteractivity can walk its model below; the JSON
                // is written from option, not from this view.
                var model = new ChartView(option, new SizeValue(rect.Width / 15, rect.Height / 15), null, registry, null);
                // Keeps Action events that carry an action, resolves each to a link, drops empty
                // links, and removes duplicate id/link pairs. ToDictionary throws if one id
                // remains with two different links. Interactivity is requested unless the snapshot
                // limits it.
                var actions = ChartInteractivity.Fill(ri, model.Model, rect, false, !context.IsSnapshotLimitedInteractivity)
                    .Where(x => x.EventType == InteractiveEventTypes.Action && x.Action != null)
                    .Select(x => new IdLinkPair<string, string>(x.Id, GetActionLink(context.LinkProvider, context.BookmarkDictionary, x.Action)))
                    .Where(x => !string.IsNullOrEmpty(x.Link)).Distinct().ToDictionary(l => l.Id, l => l.Link);
                var optionsJson = ChartJsonExtensions.ToJson(option);
                // Falls back to the current culture's name when the chart has no style language,
                // or when the chart item is null.
                var optionsData = string.IsNullOrEmpty(ri?.Style?.Language) ? CultureInfo.CurrentCulture.Name : ri.Style.Language;
                var jsonData = new StringBuilder();
                jsonData.Append("{");
                jsonData.Append("\"Language\":\"" + optionsData + "\",");
                jsonData.Append("\"Options\":" + optionsJson);
                // The "Actions" member is written only when at least one link survived. Each link
                // is appended after the quoted id as written, with no quotes added, e.g.
                // "id1":<link>.
                if (actions.Count > 0)
                {
                    jsonData.Append(",\"Actions\":{");
                    var first = true;
                    foreach (var keyValue in actions)
                    {
                        if (!first)
                            jsonData.Append(",");
                        jsonData.Append("\"" + keyValue.Key + "\":" + keyValue.Value);
                        first = false;
                    }
                    jsonData.Append("}");
                }
                //Append options for convert date/time data of local language
                // A language that is not a known culture name leaves the DateTimeFormat block out.
                var ci = TryGetCulture(optionsData); //Get culture info for date-time format
                if (ci != null)
                {
                    jsonData.Append(",\"DateTimeFormat\":{");
                    var dtfi = ci.DateTimeFormat;
                    jsonData.Append(string.Format("\"Locale\":\"{0}\",", ci));
                    jsonData.Append("\"AMDesignator\":\"" + dtfi.AMDesignator + "\",");
                    jsonData.Append("\"PMDesignator\":\"" + dtfi.PMDesignator + "\",");
                    jsonData.Append("\"DateSeparator\":\"" + dtfi.DateSeparator + "\",");
                    jsonData.Append("\"TimeSeparator\":\"" + dtfi.TimeSeparator + "\",");
                    // Apostrophes that quote literal text are stripped from each pattern, so dd
                    // 'of' MMMM is sent as dd of MMMM.
                    jsonData.Append("\"ShortDatePattern\":\"" + dtfi.ShortDatePattern.Replace("'", "") + "\",");
                    jsonData.Append("\"LongDatePattern\":\"" + dtfi.LongDatePattern.Replace("'", "") + "\",");
                    jsonData.Append("\"MonthDayPattern\":\"" + dtfi.MonthDayPattern.Replace("'", "") + "\",");
                    jsonData.Append("\"Rfc1123Pattern\":\"" + dtfi.RFC1123Pattern.Replace("'", "") + "\",");
                    jsonData.Append("\"SortableDateTimePattern\":\"" + dtfi.SortableDateTimePattern.Replace("'", "") + "\",");
                    jsonData.Append("\"ShortTimePattern\":\"" + dtfi.ShortTimePattern.Replace("'", "") + "\",");
                    jsonData.Append("\"LongTimePattern\":\"" + dtfi.LongTimePattern.Replace("'", "") + "\",");
                    jsonData.Append("\"UniversalSortableDateTimePattern\":\"" + dtfi.UniversalSortableDateTimePattern.Replace("'", "") + "\",");
                    jsonData.Append("\"FullDateTimePattern\":\"" + dtfi.FullDateTimePattern.Replace("'", "") + "\",");
                    jsonData.Append("\"YearMonthPattern\":\"" + dtfi.YearMonthPattern.Replace("'", "") + "\",");
                    // Written as the enum name, e.g. "Sunday".
                    jsonData.Append(string.Format("\"FirstDayOfWeek\":\"{0}\",", dtfi.FirstDayOfWeek));
                    jsonData.Append("\"AbbreviatedDayNames\":[" + string.Join(",", dtfi.AbbreviatedDayNames.Select(s => "\"" + s + "\"")) + "],");
                    jsonData.Append("\"DayNames\":[" + string.Join(",", dtfi.DayNames.Select(s => "\"" + s + "\"")) + "],");
                    // .NET month-name arrays have 13 slots, and the last one is empty for
                    // twelve-month calendars. Filtering out empty entries leaves 12 names.
                    var abbreviatedMonthNames = string.Join(",", dtfi.AbbreviatedMonthNames.Where(x => !string.IsNullOrEmpty(x)).Select(s => "\"" + s + "\""));
                    jsonData.Append("\"AbbreviatedMonthNames\":[" + abbreviatedMonthNames + "],");
                    var abbreviatedMonthGenitiveNames = string.Join(",", dtfi.AbbreviatedMonthGenitiveNames.Where(x => !string.IsNullOrEmpty(x)).Select(s => "\"" + s + "\""));
                    jsonData.Append("\"AbbreviatedMonthGenitiveNames\":[" + abbreviatedMonthGenitiveNames + "],");
                    var monthNames = string.Join(",", dtfi.MonthNames.Where(x => !string.IsNullOrEmpty(x)).Select(s => "\"" + s + "\""));
                    jsonData.Append("\"MonthNames\":[" + monthNames + "],");
                    var monthGenitiveNames = string.Join(",", dtfi.MonthGenitiveNames.Where(x => !string.IsNullOrEmpty(x)).Select(s => "\"" + s + "\""));
                    jsonData.Append("\"MonthGenitiveNames\":[" + monthGenitiveNames + "]");                    
                    jsonData.Append("}");
                }
                // Closes the outer object opened before "Language".
                jsonData.Append("}"); //end JS options      
                data.JsonData = jsonData.ToString();
                data.Name = "DvOptions";                
            }
            return data;
        }

        /// <summary>
        /// Returns null for a null or empty name, or for one that .NET does not recognise as a
        /// culture, instead of throwing.
        /// </summary>
        private static CultureInfo TryGetCulture(string name)
        {
            if (string.IsNullOrEmpty(name))
                return null;
            try
            {
                return CultureInfo.GetCultureInfo(name);
            }
            catch (CultureNotFoundException)
            {
                return null;
            }
        }

        /// <summary>
        /// Gives an IActionLinkProvider the first chance, but only for actions derived from
        /// ActionBase. If it returns null, or the provider or action doesn't qualify, the link is
        /// chosen by action type. A null bookmark dictionary passes a null entry to BookmarkLink,
        /// and any other action type yields null.
        /// </summary>
        private string GetActionLink(ILinkProvider linkProvider, IMetadataDictionary bookmarkDictionary, IAction action)
        {
            if (linkProvider is IActionLinkProvider actionProvider)
            {
                if (action is ActionBase baseAction)
                {
                    var link = actionProvider.GetActionLink(baseAction);
                    if (link != null)
                        return link;
                }
            }
            switch (action.ActionType)
            {
                case ActionType.Hyperlink:
                    return linkProvider.Hyperlink(action);
                case ActionType.BookmarkLink:
                    var entry = bookmarkDictionary?[action.BookmarkLink];
                    return linkProvider.BookmarkLink(entry);
                case ActionType.DrillthroughReport:
                    return linkProvider.DrillthroughLink(action);
            }

            return null;
        }
    }
}
