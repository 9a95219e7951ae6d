/*
 * The strip at the top of the preview that tells what a toolbar action did: the text with the
 * information icon for Info, or on a warning colour for Warning.
 */
using System.Drawing;
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Controls
{
    public partial class NotificationMessage : UserControl
    {
        public enum MessageType
        {
            Info,
            Warning
        }

        public NotificationMessage()
        {
            InitializeComponent();
        }

        public void SetNotificationMessage(string message, MessageType type)
        {
            MessageText.Text = message;
            if (type == MessageType.Info)
            {
                MessageIcon.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Information_icon;
                BackColor = SystemColors.Info;
            }
            else if (type == MessageType.Warning)
            {
                MessageIcon.Image = null;
                BackColor = Color.FromArgb(255, 200, 120);
            }
        }
    }
}
