/*
 * Shows a modal dialog with a prompt and a typeable, autocompleting combo box bound to a
 * two-column DataTable, and hands the chosen row's value back through a ref parameter.
 * ComboInputBox builds and lays out the form, preselects the row matching the incoming cbindex,
 * and writes the selection back once the dialog closes. Cbox_KeyDown closes the drop-down list on
 * every key press.
 */
using System;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace Zalktis_C
{
    public static class ClassInputBox2
    {
        private static KeyEventHandler cBox_KeyDown;
        /// <summary>
        /// Kombobox ar iespēju ievadīt nepieciešamo sarakstu ar iespēju neuzzīmēt pildījumu
        /// </summary>
        /// <param name="title">Loga nosaukums</param>
        /// <param name="promptText">Loga apakšnosaukums</param>
        /// <param name="cbindex">Sākuma pieteikums un atgriezenis</param>
        /// <param name="dtdati">Kombobox pildījumam nepieciešamās tabulas ar diviem laukiem, pirmajam būs vērtība, otrais būs attēlotā vērtība</param>
        /// <returns>Loga poga</returns>
        public static DialogResult ComboInputBox(string title, string promptText, ref int cbindex, DataTable dtdati)
        {
            // Stays Cancel if anything throws before ShowDialog returns; in that case cbindex also
            // keeps its incoming value.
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
                comboBox.DropDownStyle = ComboBoxStyle.DropDown;
                comboBox.KeyDown += Cbox_KeyDown;
                // The combo box has no parent form yet, so it gets its own binding context here.
                // This lets the data source bind at once, so the SelectedValue assignment below
                // takes effect before the form exists.
                comboBox.BindingContext = new BindingContext();
                comboBox.DataSource = dtdati;
                // Column 0 supplies values and column 1 the shown text. A null table, or one with
                // fewer than two columns, throws here and ends in the catch with Cancel returned.
                comboBox.ValueMember = dtdati.Columns[0].ColumnName;
                comboBox.DisplayMember = dtdati.Columns[1].ColumnName;
                comboBox.AutoCompleteMode = AutoCompleteMode.SuggestAppend;
                comboBox.AutoCompleteSource = AutoCompleteSource.ListItems;
                comboBox.SelectedValue = cbindex;

                buttonOk.Text = "Labi";
                buttonCancel.Text = "Atcelt";
                buttonOk.DialogResult = DialogResult.OK;
                buttonCancel.DialogResult = DialogResult.Cancel;

                label.SetBounds(9, 20, 390, 13);
                comboBox.SetBounds(9, 92, 390, 20);

                buttonOk.SetBounds(214, 130, 92, 32);
                buttonCancel.SetBounds(313, 130, 92, 32);

                label.AutoSize = true;
                comboBox.Anchor |= AnchorStyles.Right;

                buttonOk.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
                buttonCancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;


                form.Font = new Font("Tahoma", 10);
                label.Font = form.Font;
                comboBox.Font = form.Font;
                buttonOk.Font = form.Font;
                buttonCancel.Font = form.Font;

                form.ClientSize = new Size(426, 180);
                form.Controls.AddRange(new Control[] { label, comboBox, buttonOk, buttonCancel });
                // The width is max(300, label.Right + 10). A label ending at 250 gives 300, so the
                // right-anchored buttons and combo box shift left by 126 from the 426 set above. A
                // label ending at 500 gives 510.
                form.ClientSize = new Size(Math.Max(300, label.Right + 10), form.ClientSize.Height);
                form.FormBorderStyle = FormBorderStyle.FixedDialog;
                form.StartPosition = FormStartPosition.CenterScreen;
                form.MinimizeBox = false;
                form.MaximizeBox = false;
                form.AcceptButton = buttonOk;
                form.CancelButton = buttonCancel;

                dialogResult = form.ShowDialog();
                // cbindex is written even after Cancel, so callers should check the returned
                // result. No selection gives -1. A value Convert.ToInt32 cannot handle throws into
                // the catch, which leaves cbindex unchanged but still returns the dialog result.
                if (comboBox.SelectedValue == null)
                {
                    cbindex = -1;
                }
                else
                {
                    cbindex = Convert.ToInt32(comboBox.SelectedValue);
                }
            }
            catch (Exception er)
            {
                ErrRegister.ErrorReg(er);
            }
            return dialogResult;
        }


        private static void Cbox_KeyDown(object sender, KeyEventArgs e)
        {
            (sender as ComboBox).DroppedDown = false;
        }
    }
}
