namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    partial class LogonScreenSettings
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.Title = new System.Windows.Forms.Label();
            this.LogonBoxTitle = new System.Windows.Forms.GroupBox();
            this.CtrlAltDel = new System.Windows.Forms.CheckBox();
            this.ShowAccount = new System.Windows.Forms.CheckBox();
            this.ShowLastLogonInfo = new System.Windows.Forms.CheckBox();
            this.KeepBackground = new System.Windows.Forms.CheckBox();
            this.LegalNoticeBoxTitle = new System.Windows.Forms.GroupBox();
            this.CaptionText = new System.Windows.Forms.Label();
            this.LegalNoticeCaption = new System.Windows.Forms.TextBox();
            this.NoticeText = new System.Windows.Forms.Label();
            this.LegalNoticeText = new System.Windows.Forms.TextBox();
            this.bottombar = new System.Windows.Forms.Panel();
            this.CloseButton = new System.Windows.Forms.Button();
            this.SaveButton = new System.Windows.Forms.Button();
            this.LogonBoxTitle.SuspendLayout();
            this.LegalNoticeBoxTitle.SuspendLayout();
            this.bottombar.SuspendLayout();
            this.SuspendLayout();
            // 
            // Title
            // 
            this.Title.AutoSize = true;
            this.Title.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.Title.ForeColor = System.Drawing.Color.FromArgb(0, 51, 153);
            this.Title.Location = new System.Drawing.Point(12, 9);
            this.Title.Name = "Title";
            this.Title.Size = new System.Drawing.Size(61, 21);
            this.Title.TabIndex = 0;
            this.Title.Text = "Policies";
            // 
            // LogonBoxTitle
            // 
            this.LogonBoxTitle.Controls.Add(this.CtrlAltDel);
            this.LogonBoxTitle.Controls.Add(this.ShowAccount);
            this.LogonBoxTitle.Controls.Add(this.ShowLastLogonInfo);
            this.LogonBoxTitle.Controls.Add(this.KeepBackground);
            this.LogonBoxTitle.Location = new System.Drawing.Point(16, 40);
            this.LogonBoxTitle.Name = "LogonBoxTitle";
            this.LogonBoxTitle.Size = new System.Drawing.Size(410, 118);
            this.LogonBoxTitle.TabIndex = 1;
            this.LogonBoxTitle.TabStop = false;
            this.LogonBoxTitle.Text = "Logon";
            // 
            // CtrlAltDel
            // 
            this.CtrlAltDel.AutoSize = true;
            this.CtrlAltDel.Location = new System.Drawing.Point(7, 19);
            this.CtrlAltDel.Name = "CtrlAltDel";
            this.CtrlAltDel.Size = new System.Drawing.Size(215, 17);
            this.CtrlAltDel.TabIndex = 0;
            this.CtrlAltDel.Text = "Require Ctrl+Alt+Del before logging on";
            this.CtrlAltDel.UseVisualStyleBackColor = true;
            // 
            // ShowAccount
            // 
            this.ShowAccount.AutoSize = true;
            this.ShowAccount.Location = new System.Drawing.Point(7, 42);
            this.ShowAccount.Name = "ShowAccount";
            this.ShowAccount.Size = new System.Drawing.Size(182, 17);
            this.ShowAccount.TabIndex = 1;
            this.ShowAccount.Text = "Show the last logged on account";
            this.ShowAccount.UseVisualStyleBackColor = true;
            // 
            // ShowLastLogonInfo
            // 
            this.ShowLastLogonInfo.AutoSize = true;
            this.ShowLastLogonInfo.Location = new System.Drawing.Point(7, 65);
            this.ShowLastLogonInfo.Name = "ShowLastLogonInfo";
            this.ShowLastLogonInfo.Size = new System.Drawing.Size(222, 17);
            this.ShowLastLogonInfo.TabIndex = 2;
            this.ShowLastLogonInfo.Text = "Show information about previous logons";
            this.ShowLastLogonInfo.UseVisualStyleBackColor = true;
            // 
            // KeepBackground
            // 
            this.KeepBackground.AutoSize = true;
            this.KeepBackground.Location = new System.Drawing.Point(7, 88);
            this.KeepBackground.Name = "KeepBackground";
            this.KeepBackground.Size = new System.Drawing.Size(254, 17);
            this.KeepBackground.TabIndex = 3;
            this.KeepBackground.Text = "Keep the background after changing the theme";
            this.KeepBackground.UseVisualStyleBackColor = true;
            // 
            // LegalNoticeBoxTitle
            // 
            this.LegalNoticeBoxTitle.Controls.Add(this.CaptionText);
            this.LegalNoticeBoxTitle.Controls.Add(this.LegalNoticeCaption);
            this.LegalNoticeBoxTitle.Controls.Add(this.NoticeText);
            this.LegalNoticeBoxTitle.Controls.Add(this.LegalNoticeText);
            this.LegalNoticeBoxTitle.Location = new System.Drawing.Point(16, 164);
            this.LegalNoticeBoxTitle.Name = "LegalNoticeBoxTitle";
            this.LegalNoticeBoxTitle.Size = new System.Drawing.Size(410, 153);
            this.LegalNoticeBoxTitle.TabIndex = 2;
            this.LegalNoticeBoxTitle.TabStop = false;
            this.LegalNoticeBoxTitle.Text = "Legal notice";
            // 
            // CaptionText
            // 
            this.CaptionText.AutoSize = true;
            this.CaptionText.Location = new System.Drawing.Point(7, 22);
            this.CaptionText.Name = "CaptionText";
            this.CaptionText.Size = new System.Drawing.Size(46, 13);
            this.CaptionText.TabIndex = 0;
            this.CaptionText.Text = "Caption:";
            // 
            // LegalNoticeCaption
            // 
            this.LegalNoticeCaption.Location = new System.Drawing.Point(60, 19);
            this.LegalNoticeCaption.Name = "LegalNoticeCaption";
            this.LegalNoticeCaption.Size = new System.Drawing.Size(344, 20);
            this.LegalNoticeCaption.TabIndex = 1;
            // 
            // NoticeText
            // 
            this.NoticeText.AutoSize = true;
            this.NoticeText.Location = new System.Drawing.Point(7, 48);
            this.NoticeText.Name = "NoticeText";
            this.NoticeText.Size = new System.Drawing.Size(31, 13);
            this.NoticeText.TabIndex = 2;
            this.NoticeText.Text = "Text:";
            // 
            // LegalNoticeText
            // 
            this.LegalNoticeText.Location = new System.Drawing.Point(60, 45);
            this.LegalNoticeText.Multiline = true;
            this.LegalNoticeText.Name = "LegalNoticeText";
            this.LegalNoticeText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.LegalNoticeText.Size = new System.Drawing.Size(344, 98);
            this.LegalNoticeText.TabIndex = 3;
            // 
            // bottombar
            // 
            this.bottombar.BackColor = System.Drawing.SystemColors.Control;
            this.bottombar.Controls.Add(this.CloseButton);
            this.bottombar.Controls.Add(this.SaveButton);
            this.bottombar.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.bottombar.Location = new System.Drawing.Point(0, 330);
            this.bottombar.Name = "bottombar";
            this.bottombar.Size = new System.Drawing.Size(438, 44);
            this.bottombar.TabIndex = 3;
            // 
            // CloseButton
            // 
            this.CloseButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.CloseButton.Location = new System.Drawing.Point(270, 10);
            this.CloseButton.Name = "CloseButton";
            this.CloseButton.Size = new System.Drawing.Size(75, 23);
            this.CloseButton.TabIndex = 1;
            this.CloseButton.Text = "&Cancel";
            this.CloseButton.UseVisualStyleBackColor = true;
            this.CloseButton.Click += new System.EventHandler(this.CloseButton_Click);
            // 
            // SaveButton
            // 
            this.SaveButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.SaveButton.Location = new System.Drawing.Point(351, 10);
            this.SaveButton.Name = "SaveButton";
            this.SaveButton.Size = new System.Drawing.Size(75, 23);
            this.SaveButton.TabIndex = 0;
            this.SaveButton.Text = "&Save";
            this.SaveButton.UseVisualStyleBackColor = true;
            this.SaveButton.Click += new System.EventHandler(this.SaveButton_Click);
            // 
            // LogonScreenSettings
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(438, 374);
            this.Controls.Add(this.Title);
            this.Controls.Add(this.LogonBoxTitle);
            this.Controls.Add(this.LegalNoticeBoxTitle);
            this.Controls.Add(this.bottombar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "LogonScreenSettings";
            this.Text = "Policies";
            this.Load += new System.EventHandler(this.LogonScreenSettings_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.LogonScreenSettings_FormClosing);
            this.LogonBoxTitle.ResumeLayout(false);
            this.LogonBoxTitle.PerformLayout();
            this.LegalNoticeBoxTitle.ResumeLayout(false);
            this.LegalNoticeBoxTitle.PerformLayout();
            this.bottombar.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label Title;
        private System.Windows.Forms.GroupBox LogonBoxTitle;
        private System.Windows.Forms.CheckBox CtrlAltDel;
        private System.Windows.Forms.CheckBox ShowAccount;
        private System.Windows.Forms.CheckBox ShowLastLogonInfo;
        private System.Windows.Forms.CheckBox KeepBackground;
        private System.Windows.Forms.GroupBox LegalNoticeBoxTitle;
        private System.Windows.Forms.Label CaptionText;
        private System.Windows.Forms.TextBox LegalNoticeCaption;
        private System.Windows.Forms.Label NoticeText;
        private System.Windows.Forms.TextBox LegalNoticeText;
        private System.Windows.Forms.Panel bottombar;
        private System.Windows.Forms.Button CloseButton;
        private System.Windows.Forms.Button SaveButton;
    }
}
