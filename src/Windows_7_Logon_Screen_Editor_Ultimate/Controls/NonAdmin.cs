/*
 * Covers the preview when the program may not write the logon screen's registry keys.
 */
namespace Windows_7_Logon_Screen_Editor_Ultimate.Controls
{
    public class NonAdmin : NotificationMessage
    {
        public NonAdmin()
        {
            SetNotificationMessage("Start this program as administrator to change the logon screen.", MessageType.Warning);
        }
    }
}
