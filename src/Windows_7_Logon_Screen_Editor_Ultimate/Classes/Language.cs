/*
 * Texts of the chosen language: Languages\<language>.lef in the per-user folder, the file whose
 * Abbreviation matches Config.dat's Language. Its Key=Value lines give "FormName=window title" and
 * "FormName.Name=text", where Name is a control, a tool strip item or drop-down item, or a text key
 * that the form reads itself, e.g. Main.OpenBackgroundDialogTitle.
 */
using System;
using System.IO;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Classes
{
    class Language
    {
        string mainfolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + @"\Windows 7 Account Screen Editor";

        /// <summary>
        /// Sets the form's title and the text of every control or item that the file names for
        /// this form; names the form doesn't have are passed over.
        /// </summary>
        public void SetControlText(Form form)
        {
            TextReader reader = new StreamReader(mainfolder + @"\Languages\" + new Settingsclass().GetCurrentLanguage() + ".lef");
            do
            {
                string[] pair = Regex.Split(reader.ReadLine(), "=");
                if (pair[0] == form.Name)
                {
                    form.Text = pair[1];
                }
                else if (pair[0].StartsWith(form.Name + "."))
                {
                    SetText(form.Controls, pair[0].Substring(form.Name.Length + 1), pair[1]);
                }
            }
            while (reader.Peek() != -1);
            reader.Close();
        }

        /// <summary>
        /// Returns the text of the line form.Name + "." + name, or null when the file has none.
        /// </summary>
        public string GetControlText(Form form, string name)
        {
            TextReader reader = new StreamReader(mainfolder + @"\Languages\" + new Settingsclass().GetCurrentLanguage() + ".lef");
            do
            {
                string[] pair = Regex.Split(reader.ReadLine(), "=");
                if (pair[0] == form.Name + "." + name)
                {
                    reader.Close();
                    return pair[1];
                }
            }
            while (reader.Peek() != -1);
            reader.Close();
            return null;
        }

        private void SetText(Control.ControlCollection controls, string name, string text)
        {
            foreach (Control control in controls)
            {
                if (control.Name == name)
                {
                    control.Text = text;
                }
                if (control is ToolStrip)
                {
                    SetText(((ToolStrip)control).Items, name, text);
                }
                SetText(control.Controls, name, text);
            }
        }

        private void SetText(ToolStripItemCollection items, string name, string text)
        {
            foreach (ToolStripItem item in items)
            {
                if (item.Name == name)
                {
                    item.Text = text;
                }
                if (item is ToolStripDropDownItem)
                {
                    SetText(((ToolStripDropDownItem)item).DropDownItems, name, text);
                }
            }
        }
    }
}
