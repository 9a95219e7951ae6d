/*
 * First-use setup, shown over a disabled Main while the per-user folder has no Config.dat. On load
 * it copies the language files shipped beside the program into the per-user Languages folder (the
 * ones not there yet) and lists them. Finish copies the shipped Config.dat into the per-user
 * folder, stores the chosen language and mode in it, and re-texts Main in that language.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Windows_7_Logon_Screen_Editor_Ultimate.Classes;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    public partial class FirstTimeUse : Form
    {
        string mainfolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Windows 7 Account Screen Editor";

        public FirstTimeUse()
        {
            InitializeComponent();
        }

        private void FirstTimeUse_Load(object sender, EventArgs e)
        {
            foreach (FileInfo fi in new DirectoryInfo(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Languages")).GetFiles("*.lef"))
            {
                if (!File.Exists(mainfolder + "\\Languages\\" + fi.Name))
                {
                    fi.CopyTo(mainfolder + "\\Languages\\" + fi.Name);
                }
            }
            foreach (FileInfo fi in new DirectoryInfo(mainfolder + "\\Languages").GetFiles("*.lef"))
            {
                comboBox1.Items.Add(fi.Name.Remove(fi.Name.Length - 4, 4));
            }
            comboBox1.SelectedIndex = 0;
        }

        private void FinishButton_Click(object sender, EventArgs e)
        {
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Config.dat"), mainfolder + "\\Config.dat");
            Settingsclass settings = new Settingsclass();
            settings.SetLanguage(settings.GetLanguageAbbreviation(Convert.ToString(comboBox1.SelectedItem)));
            if (ModeNormal.Checked == true)
            {
                settings.SetMode(Settingsclass.mode.normal);
            }
            else
            {
                settings.SetMode(Settingsclass.mode.advanced);
            }
            Main main = (Main)Owner;
            main.firsttime = false;
            new Language().SetControlText(main);
            Close();
        }

        private void FirstTimeUse_FormClosing(object sender, FormClosingEventArgs e)
        {
            Owner.Enabled = true;
        }
    }
}
