namespace Windows_7_Logon_Screen_Editor_Ultimate.Controls
{
    partial class NotificationMessage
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
            this.MessageIcon = new System.Windows.Forms.PictureBox();
            this.MessageText = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.MessageIcon)).BeginInit();
            this.SuspendLayout();
            // 
            // MessageIcon
            // 
            this.MessageIcon.Dock = System.Windows.Forms.DockStyle.Left;
            this.MessageIcon.Location = new System.Drawing.Point(0, 0);
            this.MessageIcon.Name = "MessageIcon";
            this.MessageIcon.Size = new System.Drawing.Size(32, 32);
            this.MessageIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.MessageIcon.TabIndex = 0;
            this.MessageIcon.TabStop = false;
            // 
            // MessageText
            // 
            this.MessageText.Dock = System.Windows.Forms.DockStyle.Fill;
            this.MessageText.Font = new System.Drawing.Font("Segoe UI", 9F);
            this.MessageText.Location = new System.Drawing.Point(32, 0);
            this.MessageText.Name = "MessageText";
            this.MessageText.Size = new System.Drawing.Size(616, 32);
            this.MessageText.TabIndex = 1;
            this.MessageText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // NotificationMessage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Info;
            this.Controls.Add(this.MessageText);
            this.Controls.Add(this.MessageIcon);
            this.Name = "NotificationMessage";
            this.Size = new System.Drawing.Size(648, 32);
            ((System.ComponentModel.ISupportInitialize)(this.MessageIcon)).EndInit();
            this.ResumeLayout(false);
        }

        private System.Windows.Forms.PictureBox MessageIcon;
        private System.Windows.Forms.Label MessageText;
    }
}
