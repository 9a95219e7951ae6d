namespace Windows_7_Logon_Screen_Editor_Ultimate.Forms
{
    partial class LanguageEditor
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
            this.comboBox1 = new System.Windows.Forms.ComboBox();
            this.LanguageText = new System.Windows.Forms.TextBox();
            this.bottombar = new System.Windows.Forms.Panel();
            this.CloseButton = new System.Windows.Forms.Button();
            this.SaveButton = new System.Windows.Forms.Button();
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
            this.Title.Size = new System.Drawing.Size(122, 21);
            this.Title.TabIndex = 0;
            this.Title.Text = "Language Editor";
            // 
            // comboBox1
            // 
            this.comboBox1.FormattingEnabled = true;
            this.comboBox1.Location = new System.Drawing.Point(16, 40);
            this.comboBox1.Name = "comboBox1";
            this.comboBox1.Size = new System.Drawing.Size(410, 21);
            this.comboBox1.TabIndex = 1;
            this.comboBox1.SelectedIndexChanged += new System.EventHandler(this.comboBox1_SelectedIndexChanged);
            // 
            // LanguageText
            // 
            this.LanguageText.Location = new System.Drawing.Point(16, 67);
            this.LanguageText.Multiline = true;
            this.LanguageText.Name = "LanguageText";
            this.LanguageText.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.LanguageText.Size = new System.Drawing.Size(410, 250);
            this.LanguageText.TabIndex = 2;
            this.LanguageText.WordWrap = false;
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
            this.CloseButton.Text = "&Close";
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
            // LanguageEditor
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(438, 374);
            this.Controls.Add(this.Title);
            this.Controls.Add(this.comboBox1);
            this.Controls.Add(this.LanguageText);
            this.Controls.Add(this.bottombar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "LanguageEditor";
            this.Text = "Language Editor";
            this.Load += new System.EventHandler(this.LanguageEditor_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.LanguageEditor_FormClosing);
            this.bottombar.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label Title;
        private System.Windows.Forms.ComboBox comboBox1;
        private System.Windows.Forms.TextBox LanguageText;
        private System.Windows.Forms.Panel bottombar;
        private System.Windows.Forms.Button CloseButton;
        private System.Windows.Forms.Button SaveButton;
    }
}
