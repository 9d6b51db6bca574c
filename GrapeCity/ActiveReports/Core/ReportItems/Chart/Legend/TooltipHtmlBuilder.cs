/*
 * Turns a chart point's tooltip content into HTML. TooltipHtmlBuilder asks its point view for
 * tooltip content, converts each span's text with HtmlTextConverter and joins the results,
 * returning null when the point has no content. Interface queries go straight to the point view.
 * TooltipContent wraps one text and style pair as a TextContent and hands it out in a new one-item
 * list on each call.
 */
namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend
{
    using System.Collections.Generic;

    using GrapeCity.ActiveReports.Core.ReportItems;
    using GrapeCity.DataVisualization.Chart;

    internal class TooltipHtmlBuilder : IHtmlProvider, IInterfaceQueryable
    {
        private readonly IPointView2 _pointView;
        /// <summary>
        /// Nothing is cached, so every call asks the point view again; null means no content, while
        /// content with no spans gives an empty string.
        /// </summary>
        public string Html()
        {
            var content = _pointView._tooltipContent();
            string html;
            if (content != null)
            {
                html = "";
                using (var enumerator = content._getTextContents().GetEnumerator())
                {
                    while (enumerator.MoveNext())
                    {
                        var span = enumerator.Current;
                        // Only the span's text is converted; its style is not used in the HTML.
                        html += HtmlTextConverter._toHtml(span.Text);
                    }
                }

                return html;
            }

            return null;
        }

        public TooltipHtmlBuilder(IPointView2 pointView)
        {
            _pointView = pointView;
        }

        /// <summary>
        /// Forwarded unchanged, so the builder answers interface queries exactly as its point view
        /// does.
        /// </summary>
        public IInterfaceQueryable queryInterface(string name)
        {
            return _pointView.queryInterface(name);
        }
    }

    internal class TextContent : ITextSpan
    {
        private IStyle2 _style;
        private string _text;
        public IStyle2 style
        {
            get
            {
                return _style;
            }

            private set
            {
                _style = value;
            }
        }

        public string Text
        {
            get
            {
                return _text;
            }

            private set
            {
                _text = value;
            }
        }

        public TextContent(string text, IStyle2 style)
        {
            Text = text;
            this.style = style;
        }
    }

    internal class TooltipContent : ITextContents
    {
        private readonly ITextSpan _content;
        public TooltipContent(string text, IStyle2 style)
        {
            _content = new TextContent(text, style);
        }

        /// <summary>
        /// A new list is created on each call, so a caller that adds to or removes from it does not
        /// change this content.
        /// </summary>
        public List<ITextSpan> _getTextContents()
        {
            var contents = new List<ITextSpan> { _content };
            return contents;
        }
    }
}
