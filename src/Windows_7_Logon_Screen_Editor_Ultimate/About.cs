/*
 * The About window: the program's name, version and copyright. Closing it re-enables its owner,
 * except at the first start (firsttime), when there is no Config.dat yet and the first-use setup
 * opens over the same disabled Main instead.
 */
using System;
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate
{
    public partial class About : Form
    {
        public bool firsttime = false;

        public About()
        {
            InitializeComponent();
        }

        private void CloseButton_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void About_FormClosing(object sender, FormClosingEventArgs e)
        {
            if (firsttime)
            {
                Forms.FirstTimeUse ftu = new Forms.FirstTimeUse();
                ftu.Owner = Owner;
                ftu.StartPosition = FormStartPosition.CenterScreen;
                ftu.Show();
            }
            else
            {
                Owner.Enabled = true;
            }
        }
    }
}
