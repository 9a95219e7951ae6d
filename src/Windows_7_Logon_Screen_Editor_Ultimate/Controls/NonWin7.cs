/*
 * Covers the preview when the program runs on another Windows than Windows 7.
 */
namespace Windows_7_Logon_Screen_Editor_Ultimate.Controls
{
    public class NonWin7 : NotificationMessage
    {
        public NonWin7()
        {
            SetNotificationMessage("This program only works on Windows 7.", MessageType.Warning);
        }
    }
}
