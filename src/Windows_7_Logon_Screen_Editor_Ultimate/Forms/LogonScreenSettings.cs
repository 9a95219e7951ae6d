/*
 * The Policies window: the logon screen's policy values that Registery reads and writes, loaded
 * into the check boxes and the legal notice boxes, and written back on Save. Closing re-enables
 * the owner.
 */
using System;
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    public partial class LogonScreenSettings : Form
    {
        Registery.Registery reg = new Registery.Registery();

        public LogonScreenSettings()
        {
            InitializeComponent();
        }

        private void LogonScreenSettings_Load(object sender, EventArgs e)
        {
            CtrlAltDel.Checked = reg.GetCtrlAltDelConfig();
            ShowAccount.Checked = reg.GetShowAccount();
            ShowLastLogonInfo.Checked = reg.GetShowlastAccountinfo();
            KeepBackground.Checked = reg.GetKeepBackgroundAfterChangingTheme();
            LegalNoticeCaption.Text = reg.GetLegalNoticeCaption();
            LegalNoticeText.Text = reg.GetLegalNoticeText();
        }

        private void SaveButton_Click(object sender, EventArgs e)
        {
            reg.SetCtrlAltDelConfig(CtrlAltDel.Checked);
            reg.SetShowAccount(ShowAccount.Checked);
            reg.SetShowlastAccountinfo(ShowLastLogonInfo.Checked);
            reg.SetKeepBackgroundAfterChangingTheme(KeepBackground.Checked);
            reg.SetLegalNoticeCaption(LegalNoticeCaption.Text);
            reg.SetLegalNoticeText(LegalNoticeText.Text);
            Close();
        }

        private void CloseButton_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void LogonScreenSettings_FormClosing(object sender, FormClosingEventArgs e)
        {
            Owner.Enabled = true;
        }
    }
}
