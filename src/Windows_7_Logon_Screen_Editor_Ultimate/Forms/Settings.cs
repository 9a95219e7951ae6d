/*
 * Loads the saved configuration and the installed language files into the dialog, and on Adjust
 * writes every choice back to Config.dat and updates the owning main window. Settings_Load fills
 * the language list from the .lef files, reads each key=value line of Config.dat into the
 * controls, then selects the entry that GetCurrentLanguage maps from the saved abbreviation.
 * AdjustButton_Click rebuilds the whole file, re-texts the owner only when the language changed,
 * and shows or hides the owner's advanced panel. The paint and closing handlers switch the form
 * between an Aero glass look along the bottom bar and an opaque look, and closing re-enables the
 * owner.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.IO;
using Windows_7_Logon_Screen_Editor_Ultimate.Classes;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    public partial class Settings : Form
    {
        /// <summary>
        /// Config.dat and the Languages folder both live under this per-user folder.
        /// </summary>
        string mainfolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Windows 7 Account Screen Editor";
        Language lang = new Language();

        bool useaero = true;

        string timertext = null;

        string language = null;
        /// <summary>
        /// Language selected when the dialog loaded; AdjustButton_Click compares against it to
        /// decide whether the main window needs its text reapplied.
        /// </summary>
        string currentlang = null;
        public Settings()
        {
            InitializeComponent();
        }

        private void bottombar_Paint(object sender, PaintEventArgs e)
        {
            // Draws a one-pixel separator along the top edge of the bottom bar.
            Pen draw = new Pen(Color.FromName("ControlDark"));
            Graphics gr = bottombar.CreateGraphics();
            gr.DrawLine(draw, 0, 0, bottombar.Width, 0);
            draw.Dispose();
            gr.Dispose();
        }

        private void checkBox4_CheckedChanged(object sender, EventArgs e)
        {
            // The quality slider can only be moved while custom quality is ticked.
            qualitytrackbar1.Enabled = CustomQuality.Checked;
        }

        private void timer1_Tick(object sender, EventArgs e)
        {
            // Runs on every timer tick, so the label follows the slider without a change event; a
            // prefix "Quality:" and value 85 give "Quality: 85%".
            QualityText.Text = timertext + " " + Convert.ToString(qualitytrackbar1.value) + "%";
        }

        private void Settings_Load(object sender, EventArgs e)
        {
            lang.SetControlText(this);
            // The localized label prefix is captured once here, after SetControlText, so the timer
            // can append the percentage to it.
            timertext = lang.GetControlText(this, "QualityText");

            DirectoryInfo di = new DirectoryInfo(mainfolder + "\\Languages");
            FileInfo[] Files = di.GetFiles();

            foreach (FileInfo fi in Files)
            {
                if (fi.Extension == ".lef")
                {
                    // Strips the four-character ".lef" extension, so "English.lef" is listed as
                    // "English".
                    comboBox1.Items.Add(fi.Name.Remove(fi.Name.Length - 4, 4));
                    // Keeps the first listed language selected as the fallback when no file
                    // matches the saved language below.
                    comboBox1.SelectedIndex = 0;
                }
            }

            if (comboBox1.Items.Count == 0)
            {
                comboBox1.Enabled = false;
            }
            
            TextReader tr = new StreamReader(mainfolder + "\\Config.dat");
            string line;
            // The line is read before Peek is tested, so the last line is handled even without a
            // trailing newline.
            do
            {
                line = tr.ReadLine();
                if (line.StartsWith("Mode"))
                {
                    // Split on "=" takes the text after the key, so "Mode=Advanced" yields
                    // "Advanced"; any other value leaves both radio buttons unchanged.
                    if (System.Text.RegularExpressions.Regex.Split(line, "=")[1] == "Normal")
                    {
                        ModeNormal.Checked = true;
                        ModeAdvanced.Checked = false;
                    }
                    else if (System.Text.RegularExpressions.Regex.Split(line, "=")[1] == "Advanced")
                    {
                        ModeNormal.Checked = false;
                        ModeAdvanced.Checked = true;
                    }
                }
                else if (line.StartsWith("Notifications"))
                {
                    if (System.Text.RegularExpressions.Regex.Split(line, "=")[1] == "True")
                    {
                        NotificationShow.Checked = true;
                    }
                    else if (System.Text.RegularExpressions.Regex.Split(line, "=")[1] == "False")
                    {
                        NotificationShow.Checked = false;
                    }
                }
                else if (line.StartsWith("CustomImageQualityEnabled"))
                {
                    if (System.Text.RegularExpressions.Regex.Split(line, "=")[1] == "True")
                    {
                        qualitytrackbar1.Enabled = true;
                        CustomQuality.Checked = true;
                    }
                    else if (System.Text.RegularExpressions.Regex.Split(line, "=")[1] == "False")
                    {
                        qualitytrackbar1.Enabled = false;
                        CustomQuality.Checked = false;
                    }
                }
                else if (line.StartsWith("CustomImageQuality"))
                {
                    // "CustomImageQuality=85" sets the slider to 85.
                    qualitytrackbar1.SetValue(Convert.ToInt16(System.Text.RegularExpressions.Regex.Split(line, "=")[1]));
                }
            } while (tr.Peek() != -1);
            tr.Close(); 

            // When no language file matches the saved abbreviation, the selection from the listing
            // stays and currentlang remains null.
            for (int i = 0; i != comboBox1.Items.Count; i++)
            {
                if ((string)comboBox1.Items[i] == GetCurrentLanguage())
                {
                    comboBox1.SelectedIndex = i;
                    currentlang = Convert.ToString(comboBox1.Items[i]);
                }
            }
        }

        /// <summary>
        /// Maps the Language abbreviation stored in Config.dat to a language file name by finding
        /// the .lef file whose Abbreviation line holds the same value; if several match, the last
        /// file read wins, and if none match, the field's earlier value is returned.
        /// </summary>
        private string GetCurrentLanguage()
        {
            string mainfile = mainfolder + "\\Config.dat";
            string returnStr = null;

            TextReader tr1 = new StreamReader(mainfile);
            string line1;
            do
            {
                line1 = tr1.ReadLine();
                if (line1.StartsWith("Language"))
                {
                    returnStr = System.Text.RegularExpressions.Regex.Split(line1, "=")[1];
                }
            } while (tr1.Peek() != -1);
            tr1.Close();

            DirectoryInfo LanguagesDir = new DirectoryInfo(mainfolder + "\\Languages");
            FileInfo[] Files1 = LanguagesDir.GetFiles();
            foreach (FileInfo fi1 in Files1)
            {
                if (fi1.Extension == ".lef")
                {
                    TextReader tr = new StreamReader(fi1.FullName);
                    string line;
                    do
                    {
                        line = tr.ReadLine();
                        if (line.StartsWith("Abbreviation"))
                        {
                            if (returnStr == System.Text.RegularExpressions.Regex.Split(line, "=")[1])
                            { 
                                language = fi1.Name.Remove(fi1.Name.Length - 4, 4);
                            }
                        }
                    } while (tr.Peek() != -1);
                    tr.Close();
                }
            }
            tr1.Close();
            return language;
        }

        private void CloseButton_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void AdjustButton_Click(object sender, EventArgs e)
        {
            Settingsclass settings = new Settingsclass();

            // The header lines match none of the keys read on load, so only the lines after them
            // carry settings.
            string textToSave = "Windows 7 Account Screen Editor" + Environment.NewLine + "Configuration File" +
            Environment.NewLine + "Copyright ©2010 GalnoMex. All rights reserved." + Environment.NewLine +
            Environment.NewLine + "[Configuration]" + Environment.NewLine;
            // The value written here is what GetCurrentLanguage later matches against each
            // language file's Abbreviation line.
            textToSave = textToSave + "Language=" + settings.GetLanguageAbbreviation(Convert.ToString(comboBox1.SelectedItem)) + Environment.NewLine;
            if (ModeNormal.Checked == true)
            {
                textToSave = textToSave + "Mode=Normal" + Environment.NewLine;
            }
            else if (ModeAdvanced.Checked == true)
            {
                textToSave = textToSave + "Mode=Advanced" + Environment.NewLine;
            }
            if (NotificationShow.Checked == true)
            {
                textToSave = textToSave + "Notifications=True" + Environment.NewLine;
            }
            else
            {
                textToSave = textToSave + "Notifications=False" + Environment.NewLine; 
            }
            if (CustomQuality.Checked == true)
            {
                textToSave = textToSave + "CustomImageQualityEnabled=True" + Environment.NewLine;
            }
            else
            {
                textToSave = textToSave + "CustomImageQualityEnabled=False" + Environment.NewLine; 
            }
            // The last entry has no newline; the load loop still reads it.
            textToSave = textToSave + "CustomImageQuality=" + qualitytrackbar1.value;
            // Overwrites the whole file, so every key must be rebuilt above each time.
            File.WriteAllText(mainfolder + "\\Config.dat", textToSave);

            // The dialog must be shown with the Main window as its Owner, or this cast fails.
            Main form1 = (Main)Owner;

            // The main window's text is reapplied only when a different language was chosen.
            if (Convert.ToString(comboBox1.SelectedItem) != currentlang)
            {
                lang.SetControlText(form1);
            }

            // Only the main form's direct child controls are searched for the panel named
            // AdvancedPanel; its visibility and the form's advancedmode flag are kept in step.
            foreach (Control c in form1.Controls)
            {
                if (c.GetType().FullName == "System.Windows.Forms.Panel")
                {
                    if (c.Name == "AdvancedPanel")
                    {
                        if (ModeNormal.Checked == true)
                        {
                            c.Visible = false;
                            form1.advancedmode = false;
                            form1.Refresh();
                        }
                        else 
                        {
                            c.Visible = true;
                            form1.advancedmode = true;
                            form1.Refresh();
                        }
                    }
                }
            }

            Close();
        }

        private void Settings_Paint(object sender, PaintEventArgs e)
        {
            Aero.Aeroglass aero = new Aero.Aeroglass();
            if (useaero == true)
            {
                if (aero.isaeroenabled())
                {
                    // Using one colour as both TransparencyKey and BackColor makes the form's
                    // background show through, so the glass extended over the bottom bar becomes
                    // visible.
                    Color color = Color.FromArgb(255, 221, 220, 220);
                    this.TransparencyKey = color;
                    this.BackColor = color;
                    bottombar.BackColor = Color.Transparent;
                    aero.SetAeroGlass(this.Handle, 0, 0, 0, bottombar.Height);
                }
            }
            else
            {
                // Removes the glass margin and restores opaque colours.
                aero.SetAeroGlass(this.Handle, 0, 0, 0, 0);
                this.TransparencyKey = Color.Empty;
                bottombar.BackColor = Color.FromName("Control");
                this.BackColor = Color.White;
            }
        }

        /// <summary>
        /// Turns glass on only when the system reports Aero as enabled, and records that in useaero
        /// for the paint handler.
        /// </summary>
        private void setaero()
        {
            Aero.Aeroglass aero = new Aero.Aeroglass();
            if (aero.isaeroenabled())
            {
                useaero = true;
                Color color = Color.FromArgb(255, 221, 220, 220);
                this.TransparencyKey = color;
                this.BackColor = color;
                bottombar.BackColor = Color.Transparent;
                aero.SetAeroGlass(this.Handle, 0, 0, 0, bottombar.Height);
            }
        }

        private void Settings_FormClosing(object sender, FormClosingEventArgs e)
        {
            // Re-enables the owner window; Owner must be set before the dialog closes.
            Owner.Enabled = true;
            Aero.Aeroglass aero = new Aero.Aeroglass();
            if (useaero == true)
            {
                if (aero.isaeroenabled())
                {
                    // Drops the transparency key and restores opaque colours as the dialog closes.
                    this.TransparencyKey = Color.Empty;
                    bottombar.BackColor = Color.FromName("Control");
                    this.BackColor = Color.White;
                }
            }
        }
    }
}
