/*
 * Shows a modal dialog built entirely in code, with a read-only drop-down list and OK and Cancel
 * buttons. It returns the button pressed and passes the chosen index back through a ref parameter.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace Zalktis_C
{

    public static class ClassInputBox
    {
        /// <summary>
        /// cbindex goes in as the preselected item and comes back as the selection whichever button
        /// closed the dialog, so callers should check the returned DialogResult. Any exception,
        /// such as a null Lists or a cbindex outside −1 to Lists.Length − 1, is logged; Cancel is
        /// then returned and cbindex is unchanged.
        /// </summary>
        public static DialogResult ComboInputBox(string title, string promptText, ref int cbindex, string[] Lists)
        {
            DialogResult dialogResult = DialogResult.Cancel;
            try
            {

                Form form = new Form();
                Label label = new Label();
                ComboBox comboBox = new ComboBox();
                Button buttonOk = new Button();
                Button buttonCancel = new Button();

                form.Text = title;
                label.Text = promptText;

                // DropDownList prevents typing, so SelectedIndex is always −1 or the index of a
                // Lists entry.
                comboBox.DropDownStyle = ComboBoxStyle.DropDownList;
                for (int i = 0; i <= Lists.Length - 1; i++)
                {
                    comboBox.Items.Add(Lists[i]);
                }
                comboBox.SelectedIndex = cbindex;

                buttonOk.Text = "Labi";
                buttonCancel.Text = "Atcelt";
                buttonOk.DialogResult = DialogResult.OK;
                buttonCancel.DialogResult = DialogResult.Cancel;

                label.SetBounds(9, 20, 390, 13);
                comboBox.SetBounds(9, 92, 390, 20);
                buttonOk.SetBounds(214, 130, 92, 32);
                buttonCancel.SetBounds(313, 130, 92, 32);

                label.AutoSize = true;
                comboBox.Anchor = comboBox.Anchor | AnchorStyles.Right;
                buttonOk.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
                buttonCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;

                form.Font = new Font("Tahoma", 10);
                label.Font = form.Font;
                comboBox.Font = form.Font;
                buttonOk.Font = form.Font;
                buttonCancel.Font = form.Font;
                
                form.ClientSize = new Size(426, 180);
                form.Controls.AddRange(new Control[] { label, comboBox, buttonOk, buttonCancel });
                // The width is recomputed after the controls are added and the label is
                // auto-sized, keeping the dialog at least 300 pixels wide while its height stays
                // 180.
                form.ClientSize = new Size(Math.Max(300, label.Right + 10), form.ClientSize.Height);
                form.FormBorderStyle = FormBorderStyle.FixedDialog;
                form.StartPosition = FormStartPosition.CenterScreen;
                form.MinimizeBox = false;
                form.MaximizeBox = false;

                // These map Enter and Esc to the two buttons, whose DialogResult values close the
                // dialog.
                form.AcceptButton = buttonOk;
                form.CancelButton = buttonCancel;

                
                dialogResult = form.ShowDialog();
                cbindex = comboBox.SelectedIndex;
            }
            catch (Exception ex)
            {
                ErrRegister.ErrorReg(ex);
            }

            return dialogResult;
        }
    }
}
