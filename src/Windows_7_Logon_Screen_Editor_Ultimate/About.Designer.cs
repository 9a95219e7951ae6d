namespace Windows_7_Logon_Screen_Editor_Ultimate
{
    partial class About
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
            this.VersionText = new System.Windows.Forms.Label();
            this.CopyrightText = new System.Windows.Forms.Label();
            this.CloseButton = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // Title
            // 
            this.Title.AutoSize = true;
            this.Title.Font = new System.Drawing.Font("Segoe UI", 12F);
            this.Title.ForeColor = System.Drawing.Color.FromArgb(0, 51, 153);
            this.Title.Location = new System.Drawing.Point(12, 9);
            this.Title.Name = "Title";
            this.Title.Size = new System.Drawing.Size(300, 21);
            this.Title.TabIndex = 0;
            this.Title.Text = "Windows 7 Logon Screen Editor Ultimate";
            // 
            // VersionText
            // 
            this.VersionText.AutoSize = true;
            this.VersionText.Location = new System.Drawing.Point(13, 40);
            this.VersionText.Name = "VersionText";
            this.VersionText.Size = new System.Drawing.Size(66, 13);
            this.VersionText.TabIndex = 1;
            this.VersionText.Text = "Version 1.0.0";
            // 
            // CopyrightText
            // 
            this.CopyrightText.AutoSize = true;
            this.CopyrightText.Location = new System.Drawing.Point(13, 62);
            this.CopyrightText.Name = "CopyrightText";
            this.CopyrightText.Size = new System.Drawing.Size(236, 13);
            this.CopyrightText.TabIndex = 2;
            this.CopyrightText.Text = "Copyright ©2010 GalnoMex. All rights reserved.";
            // 
            // CloseButton
            // 
            this.CloseButton.Location = new System.Drawing.Point(279, 92);
            this.CloseButton.Name = "CloseButton";
            this.CloseButton.Size = new System.Drawing.Size(75, 23);
            this.CloseButton.TabIndex = 3;
            this.CloseButton.Text = "&Close";
            this.CloseButton.UseVisualStyleBackColor = true;
            this.CloseButton.Click += new System.EventHandler(this.CloseButton_Click);
            // 
            // About
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.ClientSize = new System.Drawing.Size(366, 127);
            this.Controls.Add(this.Title);
            this.Controls.Add(this.VersionText);
            this.Controls.Add(this.CopyrightText);
            this.Controls.Add(this.CloseButton);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "About";
            this.Text = "About";
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.About_FormClosing);
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Label Title;
        private System.Windows.Forms.Label VersionText;
        private System.Windows.Forms.Label CopyrightText;
        private System.Windows.Forms.Button CloseButton;
    }
}
