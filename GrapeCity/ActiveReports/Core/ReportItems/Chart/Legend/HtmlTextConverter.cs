/*
 * Turns comma-separated template text into rich-text HTML lines. _toHtml splits the text on commas
 * and wraps each piece in a richtext-line div. It then appends the tokens that
 * TemplateToken._parse finds in that piece. A piece with no tokens gets &nbsp; instead. Markup
 * accumulates in one string, which _html returns.
 */
using System.Net;

namespace GrapeCity.ActiveReports.Core.ReportItems.Chart.Legend {
    internal class HtmlTextConverter {
        string html;
        public static string _toHtml(string text) {
            // Null, empty or whitespace-only text yields an empty string. Otherwise "a,b" produces
            // two line divs, one for each piece.
            if(text!=null && StringUtil.Trim(text).Length>0) {
                var lines=StringUtil.split(text,",");
                var converter=new HtmlTextConverter();
                foreach(var line in lines) {
                    converter._startLine();
                    var tokens=TemplateToken._parse(line);
                    if(tokens.Count>0) {
                        foreach(var token in tokens) {
                            converter._append(token);
                        }
                    }
                    else {
                        converter.html+="&nbsp;";
                    }
                    converter._endLine();
                }
                return converter._html();
            }

            return "";
        }
			
        public HtmlTextConverter() {
            html="";
        }

        public void _startLine() {
            html+="<div class=\"richtext-line\">";
        }

        public void _endLine() {
            html+="</div>";
        }

        /// <summary>
        /// Only new-line and text-run tokens emit markup; other token types are ignored. Token text
        /// is HTML-encoded, so "&lt;b&gt;" shows as literal text rather than a tag.
        /// </summary>
        public void _append(IKeyValuePair token) {
            if(token.TokenType=="new-line") {
                html+="<div>"+WebUtility.HtmlEncode(token.value)+"</div>";
            }
            else if(token.TokenType=="text-run") {
                html+=FormatTextRun(token.value);
            }
        }
			
		/// <summary>
		/// The encoded text serves as both the title tooltip and the span content. The style values
		/// are fixed and marked !important.
		/// </summary>
		string FormatTextRun(string text) {
            var encoded=WebUtility.HtmlEncode(text);
            return "<span class=\"richtext-text-run\" title=\""+encoded+"\" style=\""
                            +" font-size: "+"16px"+" !important;"
                            +" font-style: "+"normal"+" !important;"
                            +" text-decoration: "+"none"+" !important;"
                            +" color: "+"#4b4b4b"+" !important;"
                            +"\" >"+encoded+"</span>";
        }
			
        public string _html() {
            return html;
        }
    }
}
