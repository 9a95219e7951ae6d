/*
 * The Language Editor: the .lef files of the per-user Languages folder. Choosing a name shows that
 * file's text; a new name can be typed, and Save writes the text to <name>.lef. Closing re-enables
 * the owner.
 */
using System;
using System.IO;
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    public partial class LanguageEditor : Form
    {
        string languagefolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Windows 7 Account Screen Editor\\Languages";

        public LanguageEditor()
        {
            InitializeComponent();
        }

        private void LanguageEditor_Load(object sender, EventArgs e)
        {
            foreach (FileInfo fi in new DirectoryInfo(languagefolder).GetFiles("*.lef"))
            {
                comboBox1.Items.Add(fi.Name.Remove(fi.Name.Length - 4, 4));
            }
        }

        private void comboBox1_SelectedIndexChanged(object sender, EventArgs e)
        {
            LanguageText.Text = File.ReadAllText(languagefolder + "\\" + comboBox1.SelectedItem + ".lef");
        }

        private void SaveButton_Click(object sender, EventArgs e)
        {
            File.WriteAllText(languagefolder + "\\" + comboBox1.Text + ".lef", LanguageText.Text);
        }

        private void CloseButton_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void LanguageEditor_FormClosing(object sender, FormClosingEventArgs e)
        {
            Owner.Enabled = true;
        }
    }
}
