// Stand-in for BaiqiSoft.HtmlEditorControl (the MstHtmlEditor HTML editing control), which no
// registry serves: a plain UserControl whose multi-line text box holds the HTML of the body
// (BodyHTML). It has no toolbars; the toolbar and language settings are only kept.
using System.Windows.Forms;

namespace BaiqiSoft.HtmlEditorControl
{
    public class MstHtmlEditor : UserControl
    {
        private readonly TextBox teksts = new TextBox
        {
            Multiline = true, AcceptsReturn = true, AcceptsTab = true, ScrollBars = ScrollBars.Both, Dock = DockStyle.Fill
        };

        public MstHtmlEditor()
        {
            Controls.Add(teksts);
        }

        public string BodyHTML
        {
            get { return teksts.Text; }
            set { teksts.Text = value ?? ""; }
        }

        public string LanguageConfig { get; set; }
        public bool ShowEditorModeToolbar { get; set; }
        public bool ShowFormattingToolbar { get; set; }
        public bool ShowStandardToolbar { get; set; }
    }
}
