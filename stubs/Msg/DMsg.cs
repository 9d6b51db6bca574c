// Stand-in for the Msg library (class Msg.DMsg), which no registry serves: the program's message
// dialog with Latvian-named buttons and icons. A small modal form shows the text with its icon and
// buttons and returns the DialogResult of the button pressed (Escape or closing the window gives
// the last button's result, so a Yes/No question closed that way answers No).
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Msg
{
    public class DMsg
    {
        public enum MsgButtons
        {
            OK = 0, MB_OK = OK, OKOnly = OK, vbOK = OK, Poga1 = OK,
            TrešaZiņaSlēgt = 1,
            YesNo = 2
        }

        public enum MsgIcons
        {
            None = 0,
            Information = 1, Info = Information, Informācija = Information, MI_INFO = Information, vbInformation = Information,
            Ok = Information, Veiksmīgi = Information,
            Warning = 2, Warn = Warning, Exclamation = Warning, imgWarning = Warning, Vārnuloks = Warning,
            Error = 3, Error1 = Error, Error_Renamed = Error, Hand = Error, Stop = Error, Kļuda = Error,
            Kritiska_kļūda = Error, MI_ERROR = Error, imgError = Error,
            Question = 4
        }

        public static DialogResult ShowMessage(string Caption, string Message, MsgButtons Buttons = MsgButtons.OK,
                                               MsgIcons Icon = MsgIcons.None, string Papildus = "")
        {
            using (var forma = new Form())
            {
                forma.Text = Caption;
                forma.FormBorderStyle = FormBorderStyle.FixedDialog;
                forma.MinimizeBox = false;
                forma.MaximizeBox = false;
                forma.ShowInTaskbar = false;
                forma.AutoSize = true;
                forma.AutoSizeMode = AutoSizeMode.GrowAndShrink;
                forma.StartPosition = FormStartPosition.CenterScreen;

                var izkartojums = new TableLayoutPanel { AutoSize = true, ColumnCount = 2, Padding = new Padding(12) };
                var bilde = IkonasBilde(Icon);
                if (bilde != null)
                    izkartojums.Controls.Add(new PictureBox { Image = bilde.ToBitmap(), Size = bilde.Size, Margin = new Padding(0, 0, 12, 0) }, 0, 0);
                string teksts = string.IsNullOrEmpty(Papildus) ? Message : Message + Environment.NewLine + Papildus;
                izkartojums.Controls.Add(new Label { Text = teksts, AutoSize = true, MaximumSize = new Size(600, 0) }, 1, 0);

                var pogas = new FlowLayoutPanel { AutoSize = true, FlowDirection = FlowDirection.RightToLeft, Dock = DockStyle.Fill };
                izkartojums.Controls.Add(pogas, 0, 1);
                izkartojums.SetColumnSpan(pogas, 2);
                forma.Controls.Add(izkartojums);

                // The flow runs right to left, so the buttons are added last first.
                var saraksts = Pogas(Buttons);
                Button pirmā = null, pēdējā = null;
                for (int i = saraksts.Length - 1; i >= 0; i--)
                {
                    var poga = new Button { Text = saraksts[i].Item1, DialogResult = saraksts[i].Item2 };
                    pogas.Controls.Add(poga);
                    if (pēdējā == null) pēdējā = poga;
                    pirmā = poga;
                }
                forma.AcceptButton = pirmā;
                forma.ActiveControl = pirmā;
                forma.CancelButton = pēdējā;

                forma.ShowDialog(Form.ActiveForm);
                return forma.DialogResult == DialogResult.Cancel ? pēdējā.DialogResult : forma.DialogResult;
            }
        }

        private static (string, DialogResult)[] Pogas(MsgButtons Buttons)
        {
            switch (Buttons)
            {
                case MsgButtons.YesNo: return new[] { ("Jā", DialogResult.Yes), ("Nē", DialogResult.No) };
                case MsgButtons.TrešaZiņaSlēgt: return new[] { ("Slēgt", DialogResult.OK) };
                default: return new[] { ("Labi", DialogResult.OK) };
            }
        }

        private static Icon IkonasBilde(MsgIcons Icon)
        {
            switch (Icon)
            {
                case MsgIcons.Information: return SystemIcons.Information;
                case MsgIcons.Warning: return SystemIcons.Warning;
                case MsgIcons.Error: return SystemIcons.Error;
                case MsgIcons.Question: return SystemIcons.Question;
                default: return null;
            }
        }
    }
}
