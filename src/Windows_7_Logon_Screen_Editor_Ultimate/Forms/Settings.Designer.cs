namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    partial class Settings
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
            this.components = new System.ComponentModel.Container();
            this.Title = new System.Windows.Forms.Label();
            this.LanguageBoxTitle = new System.Windows.Forms.GroupBox();
            this.comboBox1 = new System.Windows.Forms.ComboBox();
            this.MessageBoxTitle = new System.Windows.Forms.GroupBox();
            this.NotificationShow = new System.Windows.Forms.CheckBox();
            this.bottombar = new System.Windows.Forms.Panel();
            this.CloseButton = new System.Windows.Forms.Button();
            this.AdjustButton = new System.Windows.Forms.Button();
            this.ImageQualityBoxTitle = new System.Windows.Forms.GroupBox();
            this.QualityText = new System.Windows.Forms.Label();
            this.CustomQuality = new System.Windows.Forms.CheckBox();
            this.timer1 = new System.Windows.Forms.Timer(this.components);
            this.panel1 = new System.Windows.Forms.Panel();
            this.qualitytrackbar1 = new Windows_7_Logon_Screen_Editor_Ultimate.Controls.qualitytrackbar();
            this.ModeAdvanced = new System.Windows.Forms.RadioButton();
            this.ModeNormal = new System.Windows.Forms.RadioButton();
            this.ModeBoxTitle = new System.Windows.Forms.GroupBox();
            this.LanguageBoxTitle.SuspendLayout();
            this.MessageBoxTitle.SuspendLayout();
            this.bottombar.SuspendLayout();
            this.ImageQualityBoxTitle.SuspendLayout();
            this.panel1.SuspendLayout();
            this.ModeBoxTitle.SuspendLayout();
            this.SuspendLayout();
            // 
            // Title
            // 
            this.Title.AutoSize = true;
            this.Title.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.Title.ForeColor = System.Drawing.Color.FromArgb(0, 51, 153);
            this.Title.ImeMode = System.Windows.Forms.ImeMode.NoControl;
            this.Title.Location = new System.Drawing.Point(12, 9);
            this.Title.Name = "Title";
            this.Title.Size = new System.Drawing.Size(90, 21);
            this.Title.TabIndex = 38;
            this.Title.Text = "&Instellingen";
            // 
            // LanguageBoxTitle
            // 
            this.LanguageBoxTitle.Controls.Add(this.comboBox1);
            this.LanguageBoxTitle.Location = new System.Drawing.Point(16, 40);
            this.LanguageBoxTitle.Name = "LanguageBoxTitle";
            this.LanguageBoxTitle.Size = new System.Drawing.Size(410, 55);
            this.LanguageBoxTitle.TabIndex = 58;
            this.LanguageBoxTitle.TabStop = false;
            this.LanguageBoxTitle.Text = "Taal";
            // 
            // comboBox1
            // 
            this.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox1.FormattingEnabled = true;
            this.comboBox1.Location = new System.Drawing.Point(11, 19);
            this.comboBox1.Name = "comboBox1";
            this.comboBox1.Size = new System.Drawing.Size(393, 21);
            this.comboBox1.TabIndex = 0;
            // 
            // MessageBoxTitle
            // 
            this.MessageBoxTitle.Controls.Add(this.NotificationShow);
            this.MessageBoxTitle.Location = new System.Drawing.Point(16, 190);
            this.MessageBoxTitle.Name = "MessageBoxTitle";
            this.MessageBoxTitle.Size = new System.Drawing.Size(410, 48);
            this.MessageBoxTitle.TabIndex = 60;
            this.MessageBoxTitle.TabStop = false;
            this.MessageBoxTitle.Text = "Meldingen";
            // 
            // NotificationShow
            // 
            this.NotificationShow.AutoSize = true;
            this.NotificationShow.Location = new System.Drawing.Point(7, 19);
            this.NotificationShow.Name = "NotificationShow";
            this.NotificationShow.Size = new System.Drawing.Size(128, 17);
            this.NotificationShow.TabIndex = 0;
            this.NotificationShow.Text = "Informatie weergeven";
            this.NotificationShow.UseVisualStyleBackColor = true;
            // 
            // bottombar
            // 
            this.bottombar.BackColor = System.Drawing.SystemColors.Control;
            this.bottombar.Controls.Add(this.CloseButton);
            this.bottombar.Controls.Add(this.AdjustButton);
            this.bottombar.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.bottombar.Location = new System.Drawing.Point(0, 330);
            this.bottombar.Name = "bottombar";
            this.bottombar.Size = new System.Drawing.Size(438, 44);
            this.bottombar.TabIndex = 61;
            this.bottombar.Paint += new System.Windows.Forms.PaintEventHandler(this.bottombar_Paint);
            // 
            // CloseButton
            // 
            this.CloseButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.CloseButton.Location = new System.Drawing.Point(270, 10);
            this.CloseButton.Name = "CloseButton";
            this.CloseButton.Size = new System.Drawing.Size(75, 23);
            this.CloseButton.TabIndex = 3;
            this.CloseButton.Text = "&Annuleren";
            this.CloseButton.UseVisualStyleBackColor = true;
            this.CloseButton.Click += new System.EventHandler(this.CloseButton_Click);
            // 
            // AdjustButton
            // 
            this.AdjustButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.AdjustButton.Location = new System.Drawing.Point(351, 10);
            this.AdjustButton.Name = "AdjustButton";
            this.AdjustButton.Size = new System.Drawing.Size(75, 23);
            this.AdjustButton.TabIndex = 2;
            this.AdjustButton.Text = "&Aanpassen";
            this.AdjustButton.UseVisualStyleBackColor = true;
            this.AdjustButton.Click += new System.EventHandler(this.AdjustButton_Click);
            // 
            // ImageQualityBoxTitle
            // 
            this.ImageQualityBoxTitle.Controls.Add(this.QualityText);
            this.ImageQualityBoxTitle.Controls.Add(this.qualitytrackbar1);
            this.ImageQualityBoxTitle.Controls.Add(this.CustomQuality);
            this.ImageQualityBoxTitle.Location = new System.Drawing.Point(16, 244);
            this.ImageQualityBoxTitle.Name = "ImageQualityBoxTitle";
            this.ImageQualityBoxTitle.Size = new System.Drawing.Size(410, 73);
            this.ImageQualityBoxTitle.TabIndex = 62;
            this.ImageQualityBoxTitle.TabStop = false;
            this.ImageQualityBoxTitle.Text = "Image Quality";
            // 
            // QualityText
            // 
            this.QualityText.AutoSize = true;
            this.QualityText.Location = new System.Drawing.Point(310, 48);
            this.QualityText.Name = "QualityText";
            this.QualityText.Size = new System.Drawing.Size(71, 13);
            this.QualityText.TabIndex = 4;
            this.QualityText.Text = "Quality: 100%";
            // 
            // CustomQuality
            // 
            this.CustomQuality.AutoSize = true;
            this.CustomQuality.Location = new System.Drawing.Point(7, 19);
            this.CustomQuality.Name = "CustomQuality";
            this.CustomQuality.Size = new System.Drawing.Size(132, 17);
            this.CustomQuality.TabIndex = 0;
            this.CustomQuality.Text = "Enable Custom Quality";
            this.CustomQuality.UseVisualStyleBackColor = true;
            this.CustomQuality.CheckedChanged += new System.EventHandler(this.checkBox4_CheckedChanged);
            // 
            // timer1
            // 
            this.timer1.Enabled = true;
            this.timer1.Interval = 10;
            this.timer1.Tick += new System.EventHandler(this.timer1_Tick);
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.White;
            this.panel1.Controls.Add(this.Title);
            this.panel1.Controls.Add(this.ImageQualityBoxTitle);
            this.panel1.Controls.Add(this.LanguageBoxTitle);
            this.panel1.Controls.Add(this.ModeBoxTitle);
            this.panel1.Controls.Add(this.MessageBoxTitle);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(438, 330);
            this.panel1.TabIndex = 63;
            // 
            // qualitytrackbar1
            // 
            this.qualitytrackbar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            this.qualitytrackbar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.qualitytrackbar1.Location = new System.Drawing.Point(7, 43);
            this.qualitytrackbar1.Name = "qualitytrackbar1";
            this.qualitytrackbar1.Size = new System.Drawing.Size(297, 24);
            this.qualitytrackbar1.TabIndex = 3;
            // 
            // ModeAdvanced
            // 
            this.ModeAdvanced.AutoSize = true;
            this.ModeAdvanced.Location = new System.Drawing.Point(7, 48);
            this.ModeAdvanced.Name = "ModeAdvanced";
            this.ModeAdvanced.Size = new System.Drawing.Size(74, 17);
            this.ModeAdvanced.TabIndex = 55;
            this.ModeAdvanced.Text = "Advanced";
            this.ModeAdvanced.UseVisualStyleBackColor = true;
            // 
            // ModeNormal
            // 
            this.ModeNormal.AutoSize = true;
            this.ModeNormal.Checked = true;
            this.ModeNormal.Location = new System.Drawing.Point(7, 19);
            this.ModeNormal.Name = "ModeNormal";
            this.ModeNormal.Size = new System.Drawing.Size(58, 17);
            this.ModeNormal.TabIndex = 54;
            this.ModeNormal.TabStop = true;
            this.ModeNormal.Text = "Normal";
            this.ModeNormal.UseVisualStyleBackColor = true;
            // 
            // ModeBoxTitle
            // 
            this.ModeBoxTitle.Controls.Add(this.ModeNormal);
            this.ModeBoxTitle.Controls.Add(this.ModeAdvanced);
            this.ModeBoxTitle.Location = new System.Drawing.Point(16, 101);
            this.ModeBoxTitle.Name = "ModeBoxTitle";
            this.ModeBoxTitle.Size = new System.Drawing.Size(410, 83);
            this.ModeBoxTitle.TabIndex = 59;
            this.ModeBoxTitle.TabStop = false;
            this.ModeBoxTitle.Text = "Modus";
            // 
            // Settings
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(438, 374);
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.bottombar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "Settings";
            this.Text = "Instellingen";
            this.Load += new System.EventHandler(this.Settings_Load);
            this.Paint += new System.Windows.Forms.PaintEventHandler(this.Settings_Paint);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.Settings_FormClosing);
            this.LanguageBoxTitle.ResumeLayout(false);
            this.MessageBoxTitle.ResumeLayout(false);
            this.MessageBoxTitle.PerformLayout();
            this.bottombar.ResumeLayout(false);
            this.ImageQualityBoxTitle.ResumeLayout(false);
            this.ImageQualityBoxTitle.PerformLayout();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ModeBoxTitle.ResumeLayout(false);
            this.ModeBoxTitle.PerformLayout();
            this.ResumeLayout(false);
        }

        internal System.Windows.Forms.Label Title;
        private System.Windows.Forms.GroupBox LanguageBoxTitle;
        private System.Windows.Forms.GroupBox MessageBoxTitle;
        private System.Windows.Forms.CheckBox NotificationShow;
        private System.Windows.Forms.Panel bottombar;
        private System.Windows.Forms.Button CloseButton;
        private System.Windows.Forms.Button AdjustButton;
        private System.Windows.Forms.GroupBox ImageQualityBoxTitle;
        private System.Windows.Forms.CheckBox CustomQuality;
        private Windows_7_Logon_Screen_Editor_Ultimate.Controls.qualitytrackbar qualitytrackbar1;
        private System.Windows.Forms.Label QualityText;
        private System.Windows.Forms.Timer timer1;
        private System.Windows.Forms.ComboBox comboBox1;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.GroupBox ModeBoxTitle;
        private System.Windows.Forms.RadioButton ModeNormal;
        private System.Windows.Forms.RadioButton ModeAdvanced;
    }
}
