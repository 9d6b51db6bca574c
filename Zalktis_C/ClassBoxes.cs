/*
 * Builds a modal input dialog in code with a label, a text box pre-filled from the caller's value,
 * and OK and Cancel buttons. It returns the button's DialogResult and writes the text back through
 * the ref parameter. Any exception is passed to ErrRegister.ErrorReg instead of being thrown.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Zalktis_C
{
    public static class ClassBoxes
    {
        public static DialogResult InputBox(string title, string promptText, ref string value)
        {
            // Starts as Cancel so that an exception caught below makes the method return Cancel.
            DialogResult result = DialogResult.Cancel;
            try
            {
                Form form = new Form();
                Label label = new Label();
                TextBox textBox = new TextBox();
                Button btnOk = new Button();
                Button btnCancel = new Button();

                form.Text = title;
                label.Text = promptText;
                textBox.Text = value;
                btnOk.Text = "Labi";
                btnCancel.Text = "Atcelt";
                btnOk.DialogResult = DialogResult.OK;
                btnCancel.DialogResult = DialogResult.Cancel;

                label.SetBounds(9, 20, 372, 13);
                textBox.SetBounds(12, 92, 372, 20);
                btnOk.SetBounds(195, 130, 92, 32);
                btnCancel.SetBounds(294, 130, 92, 32);

                label.AutoSize = true;
                textBox.Anchor = textBox.Anchor | AnchorStyles.Right;
                btnOk.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
                btnCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;

                form.Font = new System.Drawing.Font("Tahoma", 10);
                label.Font = form.Font;
                textBox.Font = form.Font;
                btnOk.Font = form.Font;
                btnCancel.Font = form.Font;

                form.ClientSize = new Size(426, 180);
                form.Controls.AddRange(new Control[] { label, textBox, btnOk, btnCancel });
                // Replaces the initial 426 width with the label's right edge plus 10, never below
                // 300. For example, a label whose Right is 500 gives 510, while one with Right 200
                // gives 300.
                form.ClientSize = new Size(Math.Max(300, label.Right + 10), form.ClientSize.Height);
                form.FormBorderStyle = FormBorderStyle.FixedDialog;
                form.StartPosition = FormStartPosition.CenterScreen;
                form.MinimizeBox = false;
                form.MaximizeBox = false;
                form.AcceptButton = btnOk;
                form.CancelButton = btnCancel;

                // Blocks until the dialog closes; Enter and Escape reach the buttons through
                // AcceptButton and CancelButton.
                result = form.ShowDialog();
                // Copied back whatever the result, so a caller that cancels still gets the edited
                // text.
                value = textBox.Text;
            }
            catch (Exception e)
            {
                ErrRegister.ErrorReg(e);
            }

            return result;
        }
    }
}
