namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    partial class FirstTimeUse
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
            this.LanguageBoxTitle = new System.Windows.Forms.GroupBox();
            this.comboBox1 = new System.Windows.Forms.ComboBox();
            this.ModeBoxTitle = new System.Windows.Forms.GroupBox();
            this.ModeNormal = new System.Windows.Forms.RadioButton();
            this.ModeAdvanced = new System.Windows.Forms.RadioButton();
            this.bottombar = new System.Windows.Forms.Panel();
            this.FinishButton = new System.Windows.Forms.Button();
            this.LanguageBoxTitle.SuspendLayout();
            this.ModeBoxTitle.SuspendLayout();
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
            this.Title.Size = new System.Drawing.Size(73, 21);
            this.Title.TabIndex = 0;
            this.Title.Text = "Welcome";
            // 
            // LanguageBoxTitle
            // 
            this.LanguageBoxTitle.Controls.Add(this.comboBox1);
            this.LanguageBoxTitle.Location = new System.Drawing.Point(16, 40);
            this.LanguageBoxTitle.Name = "LanguageBoxTitle";
            this.LanguageBoxTitle.Size = new System.Drawing.Size(410, 55);
            this.LanguageBoxTitle.TabIndex = 1;
            this.LanguageBoxTitle.TabStop = false;
            this.LanguageBoxTitle.Text = "Language / Taal";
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
            // ModeBoxTitle
            // 
            this.ModeBoxTitle.Controls.Add(this.ModeNormal);
            this.ModeBoxTitle.Controls.Add(this.ModeAdvanced);
            this.ModeBoxTitle.Location = new System.Drawing.Point(16, 101);
            this.ModeBoxTitle.Name = "ModeBoxTitle";
            this.ModeBoxTitle.Size = new System.Drawing.Size(410, 83);
            this.ModeBoxTitle.TabIndex = 2;
            this.ModeBoxTitle.TabStop = false;
            this.ModeBoxTitle.Text = "Mode / Modus";
            // 
            // ModeNormal
            // 
            this.ModeNormal.AutoSize = true;
            this.ModeNormal.Checked = true;
            this.ModeNormal.Location = new System.Drawing.Point(7, 19);
            this.ModeNormal.Name = "ModeNormal";
            this.ModeNormal.Size = new System.Drawing.Size(58, 17);
            this.ModeNormal.TabIndex = 0;
            this.ModeNormal.TabStop = true;
            this.ModeNormal.Text = "Normal";
            this.ModeNormal.UseVisualStyleBackColor = true;
            // 
            // ModeAdvanced
            // 
            this.ModeAdvanced.AutoSize = true;
            this.ModeAdvanced.Location = new System.Drawing.Point(7, 48);
            this.ModeAdvanced.Name = "ModeAdvanced";
            this.ModeAdvanced.Size = new System.Drawing.Size(74, 17);
            this.ModeAdvanced.TabIndex = 1;
            this.ModeAdvanced.Text = "Advanced";
            this.ModeAdvanced.UseVisualStyleBackColor = true;
            // 
            // bottombar
            // 
            this.bottombar.BackColor = System.Drawing.SystemColors.Control;
            this.bottombar.Controls.Add(this.FinishButton);
            this.bottombar.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.bottombar.Location = new System.Drawing.Point(0, 196);
            this.bottombar.Name = "bottombar";
            this.bottombar.Size = new System.Drawing.Size(438, 44);
            this.bottombar.TabIndex = 3;
            // 
            // FinishButton
            // 
            this.FinishButton.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.FinishButton.Location = new System.Drawing.Point(351, 10);
            this.FinishButton.Name = "FinishButton";
            this.FinishButton.Size = new System.Drawing.Size(75, 23);
            this.FinishButton.TabIndex = 0;
            this.FinishButton.Text = "&Finish";
            this.FinishButton.UseVisualStyleBackColor = true;
            this.FinishButton.Click += new System.EventHandler(this.FinishButton_Click);
            // 
            // FirstTimeUse
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(438, 240);
            this.Controls.Add(this.Title);
            this.Controls.Add(this.LanguageBoxTitle);
            this.Controls.Add(this.ModeBoxTitle);
            this.Controls.Add(this.bottombar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "FirstTimeUse";
            this.Text = "Windows 7 Account Screen Editor";
            this.Load += new System.EventHandler(this.FirstTimeUse_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.FirstTimeUse_FormClosing);
            this.LanguageBoxTitle.ResumeLayout(false);
            this.ModeBoxTitle.ResumeLayout(false);
            this.ModeBoxTitle.PerformLayout();
            this.bottombar.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label Title;
        private System.Windows.Forms.GroupBox LanguageBoxTitle;
        private System.Windows.Forms.ComboBox comboBox1;
        private System.Windows.Forms.GroupBox ModeBoxTitle;
        private System.Windows.Forms.RadioButton ModeNormal;
        private System.Windows.Forms.RadioButton ModeAdvanced;
        private System.Windows.Forms.Panel bottombar;
        private System.Windows.Forms.Button FinishButton;
    }
}
